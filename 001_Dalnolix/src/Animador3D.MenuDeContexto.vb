' Handles the 3D animator's context-menu actions on the figure's points, links and labels, and its
' public mode and display properties. Menu handlers read the current selection
' (PuntosSeleccionados, PuntoSeleccionado, V2_VinculoSeleccionado, V2_EtiquetaSeleccionada),
' change figura's Puntos, Vinculos or Etiquetas, and then redraw through Actualizar or a
' BeginUpdate/EndUpdate pair. Links are matched by object identity in either direction, so a link
' A–B is treated the same as B–A. Splitting a link or a closed loop of four points creates new
' points whose ids and numbers come from BuscarMaxIdLibre and BuscarMaxNumeroLibre, and adds them
' all in one AgregarMuchosPuntos call. Switching ModoOperacion into and out of Numerar starts and
' finishes a renumbering pass whose state lives in V2_IndiceNumeracion and V2_NumeracionComenzada.
Imports Dalnolix.MAINTraqODS.Entity

Partial Public Class Animador3D
    Inherits GraficadorBase

#Region "Declaraciones Privadas"

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' True when a link joins the two points in either direction. Points are compared by reference,
    ''' so two distinct point objects with equal coordinates do not match.
    ''' </summary>
    Private Function ExisteVinculo(ByVal PA As Punto, ByVal PB As Punto) As Boolean
        For Each V As Vinculo In figura.Vinculos
            If V.PuntoA Is PA And V.PuntoB Is PB Then
                Return True
            ElseIf V.PuntoB Is PA And V.PuntoA Is PB Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Removes at most one link joining PA and PB, in whichever direction it was stored. The match
    ''' is found first and removed after the loop, so the collection is not changed while it is
    ''' being enumerated. If no such link exists, nothing happens.
    ''' </summary>
    Private Sub DeleteVinculo(ByVal PA As Punto, ByVal PB As Punto)

        Dim VinculoAEliminar As Vinculo = Nothing
        For Each V As Vinculo In figura.Vinculos
            If V.PuntoA Is PA And V.PuntoB Is PB Then
                VinculoAEliminar = V
                Exit For
            ElseIf V.PuntoB Is PA And V.PuntoA Is PB Then
                VinculoAEliminar = V
                Exit For
            End If
        Next
        If VinculoAEliminar IsNot Nothing Then
            figura.Vinculos.Remove(VinculoAEliminar)
        End If
    End Sub

    ''' <summary>
    ''' Removes every link that has P at either end. Matches go into a separate collection first,
    ''' because removing from figura.Vinculos inside its own For Each would break the enumeration.
    ''' </summary>
    Private Sub DeleteVinculos(ByVal P As Punto)
        Dim VinculosAEliminar As New ColeccionDeVinculos
        For Each V As Vinculo In figura.Vinculos
            If V.PuntoA Is P Or V.PuntoB Is P Then
                VinculosAEliminar.Add(V)
            End If
        Next
        For Each V As Vinculo In VinculosAEliminar
            figura.Vinculos.Remove(V)
        Next
    End Sub


    ''' <summary>
    ''' Prepares a renumbering pass: it clears the selection, marks every point as not yet given a
    ''' new number, and sets the next number to hand out to 1.
    ''' </summary>
    Private Sub IniciarNumeracion()
        PuntosSeleccionados.Clear()
        PuntoSeleccionado = Nothing
        For Each p As Punto In figura.Puntos
            p.NumeroNuevo = 0
            p.NumeroNuevoSeteado = False
        Next
        V2_IndiceNumeracion = 1
        V2_NumeracionComenzada = False
    End Sub
    ''' <summary>
    ''' Ends a renumbering pass. Points not numbered during the pass get the next numbers in
    ''' collection order, and then every point's NumeroNuevo becomes its Numero. For example, if the
    ''' counter stands at 3 when this runs, the unnumbered points get 3, 4, 5 and so on.
    ''' </summary>
    Private Sub FinalizarNumeracion()
        For Each p As Punto In figura.Puntos
            If Not p.NumeroNuevoSeteado Then
                p.NumeroNuevo = V2_IndiceNumeracion
                V2_IndiceNumeracion += 1
            End If
            p.Numero = p.NumeroNuevo
            p.NumeroNuevo = 0
        Next
        V2_NumeracionComenzada = False
        ReferenciaPuntosVisibles = True
        ' Sorts the screen points only after every number is final.
        figura.PuntosPantalla.Sort()

    End Sub

    ''' <summary>
    ''' Shows the point menu at pos. Group and ungroup need more than one selected point. Link and
    ''' unlink are offered only when exactly two points are selected, and only the one that fits
    ''' whether those two are already linked. MI_Vincular and MI_Desvincular rely on this to assume
    ''' two points.
    ''' </summary>
    Private Sub MostrarCM(ByVal pos As Point)
        MI_Agrupar.Enabled = PuntosSeleccionados.Count > 1
        MI_Desagrupar.Enabled = PuntosSeleccionados.Count > 1
        MI_Desvincular.Enabled = False
        MI_Vincular.Enabled = False
        If PuntosSeleccionados.Count = 2 Then
            If ExisteVinculo(PuntosSeleccionados(0).Punto, PuntosSeleccionados(1).Punto) Then
                'Ya existe un vinculo entre los dos puntos, hay que ofrecer desvincular
                MI_Desvincular.Enabled = True
                MI_Vincular.Enabled = False
            Else
                MI_Desvincular.Enabled = False
                MI_Vincular.Enabled = True
                'No existe un vinculo pero podemos agregarlo
            End If
        End If
        CM_Punto.Show(Me, pos)
    End Sub


#Region "Menu de Contexto"
    Private Sub MI_Punto_CrearCuerda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_Punto_CrearCuerda.Click
        CrearCuerda()
    End Sub
    Private Sub MI_Punto_CrearGrilla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_Punto_CrearGrilla.Click
        CrearGrilla()
    End Sub

    ''' <summary>
    ''' Asks for an offset and adds it to each selected point, clamping each coordinate with
    ''' ValidarCoordenadasPunto so a large offset stops at the limit. The title turns plural for
    ''' more than one point.
    ''' </summary>
    Private Sub MI_Desplazar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Desplazar.Click
        Dim frm As New FormNuevoPunto
        frm.Titulo = "Desplazar punto"
        frm.Leyenda = " "
        If PuntosSeleccionados.Count > 1 Then
            frm.Titulo = "Desplazar puntos"
        End If
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BeginUpdate()
            For Each P As ClsPuntoPantalla In PuntosSeleccionados
                P.Punto.X = ValidarCoordenadasPunto(P.Punto.X + frm.X)
                P.Punto.Y = ValidarCoordenadasPunto(P.Punto.Y + frm.Y)
                P.Punto.Z = ValidarCoordenadasPunto(P.Punto.Z + frm.Z)
            Next
            EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Moves the camera onto the single selected point, so PuntoSeleccionado must be set when this
    ''' runs. The three camera changes are bracketed by the view's own update pair.
    ''' </summary>
    Private Sub MI_Centrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Centrar.Click
        Vista.BeginUpdate()
        Vista.CamaraX = PuntoSeleccionado.Punto.X
        Vista.CamaraY = PuntoSeleccionado.Punto.Y
        Vista.CamaraZ = PuntoSeleccionado.Punto.Z
        Vista.EndUpdate()
    End Sub
    Private Sub MI_Eliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Eliminar.Click
        EliminarPuntosSeleccionados()
    End Sub
    ''' <summary>
    ''' Adds the link without checking for an existing one, relying on MostrarCM to enable this item
    ''' only for two unlinked points.
    ''' </summary>
    Private Sub MI_Vincular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Vincular.Click
        'Agrego un Vinculo entre los dos puntos
        figura.Vinculos.Add(New Vinculo(PuntosSeleccionados(0).Punto, PuntosSeleccionados(1).Punto))
        Actualizar()
    End Sub

    ''' <summary>
    ''' Relies on MostrarCM to enable this item only when exactly two linked points are selected.
    ''' </summary>
    Private Sub MI_Desvincular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Desvincular.Click
        'Elimino el Vinculo entre los dos puntos
        DeleteVinculo(PuntosSeleccionados(0).Punto, PuntosSeleccionados(1).Punto)
        Actualizar()
    End Sub

    ''' <summary>
    ''' Mirrors the selected points across the XZ plane by negating Y. No clamping is needed,
    ''' because the coordinate limit is symmetric about zero.
    ''' </summary>
    Private Sub MI_EspejarY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BeginUpdate()
        For Each P As ClsPuntoPantalla In PuntosSeleccionados
            P.Punto.Y = -P.Punto.Y
        Next
        EndUpdate()
    End Sub
    ''' <summary>
    ''' Mirrors the selected points across the XY plane by negating Z.
    ''' </summary>
    Private Sub MI_EspejarZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BeginUpdate()
        For Each P As ClsPuntoPantalla In PuntosSeleccionados
            P.Punto.Z = -P.Punto.Z
        Next
        EndUpdate()
    End Sub
    ''' <summary>
    ''' Mirrors the selected points across the YZ plane by negating X.
    ''' </summary>
    Private Sub MI_EspejarX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BeginUpdate()
        For Each P As ClsPuntoPantalla In PuntosSeleccionados
            P.Punto.X = -P.Punto.X
        Next
        EndUpdate()
    End Sub
    ''' <summary>
    ''' Edits the selected label's text in place; a cancelled dialog leaves it unchanged.
    ''' </summary>
    Private Sub MI_ModificarEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ModificarEtiqueta.Click
        Dim frm As New FormNuevaEtiqueta
        frm.Titulo = "Modificar Etiqueta"
        frm.Texto = V2_EtiquetaSeleccionada.Etiqueta.Texto
        If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            V2_EtiquetaSeleccionada.Etiqueta.Texto = frm.Texto
        End If
    End Sub

    Private Sub MI_EliminarEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EliminarEtiqueta.Click
        ' The confirmation shows the label's text. On yes, the label leaves the figure and the
        ' selection is cleared, so nothing still refers to the removed label.
        If MsgBox("¿Esta seguro que desea eliminar la etiqueta?" + vbCrLf + vbCrLf + V2_EtiquetaSeleccionada.Etiqueta.Texto, MsgBoxStyle.YesNo, "Eliminar etiqueta") = vbYes Then
            Figura.Etiquetas.Remove(V2_EtiquetaSeleccionada.Etiqueta)
            V2_EtiquetaSeleccionada = Nothing
            Actualizar()
        End If
    End Sub
    Private Sub MI_Propiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Propiedades.Click
    End Sub

    Private Sub MI_InsertarPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AgregarPunto()
    End Sub
    Private Sub MI_InsertarCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_CrearCubo.Click
        CrearCubo()
    End Sub
    Private Sub MI_InsertarCuerda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_CrearCuerda.Click
        CrearCuerda()
    End Sub
    Private Sub MI_InsertarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_CrearGrilla.Click
        CrearGrilla()
    End Sub
    Private Sub MI_InsertarEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_InsertarEtiqueta.Click
        AgregarEtiqueta()
    End Sub

    ''' <summary>
    ''' Clamps a coordinate to the range from -MAXIMUM_VALUE_PUNTOS to +MAXIMUM_VALUE_PUNTOS. With a
    ''' limit of 100, 130 becomes 100, -130 becomes -100, and 40 is returned unchanged.
    ''' </summary>
    Private Function ValidarCoordenadasPunto(ByVal Valor As Single) As Single
        If Valor < -PARAMETROS.MAXIMUM_VALUE_PUNTOS Then
            Return -PARAMETROS.MAXIMUM_VALUE_PUNTOS
        ElseIf Valor > PARAMETROS.MAXIMUM_VALUE_PUNTOS Then
            Return PARAMETROS.MAXIMUM_VALUE_PUNTOS
        End If
        Return Valor
    End Function

    ''' <summary>
    ''' After confirmation, deletes every selected point with all links touching it, then clears the
    ''' selection and redraws. The message gives the count when several points are selected.
    ''' </summary>
    Private Sub EliminarPuntosSeleccionados()
        Dim Msg As String = "¿Está seguro que desea eliminar el punto seleccionado?"
        If PuntosSeleccionados.Count > 1 Then
            Msg = "¿Está seguro que desea eliminar los " + PuntosSeleccionados.Count.ToString + " puntos seleccionados?"
        End If
        If MsgBox(Msg, MsgBoxStyle.YesNo, "Eliminar Puntos") = MsgBoxResult.Yes Then
            For Each P As ClsPuntoPantalla In PuntosSeleccionados
                ' Links are removed first, so no remaining link refers to a removed point.
                DeleteVinculos(P.Punto)
                figura.Puntos.Remove(P.Punto)
            Next
            PuntosSeleccionados.Clear()
            PuntoSeleccionado = Nothing
            Actualizar()
        End If
    End Sub

    Private Sub MI_EliminarVinculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EliminarVinculo.Click
        EliminarVinculo()
    End Sub

    ''' <summary>
    ''' Deletes the selected link, then removes either end point that no remaining link still uses.
    ''' For example, removing A–B while B is also linked to C removes A but keeps B.
    ''' </summary>
    Private Sub EliminarVinculo()
        Dim Msg As String = "¿Está seguro que desea eliminar el vinculo seleccionado?"
        If MsgBox(Msg, MsgBoxStyle.YesNo, "Eliminar Vinculo") = MsgBoxResult.Yes Then
            Dim P1 As Punto = V2_VinculoSeleccionado.Vinculo.PuntoA
            Dim P2 As Punto = V2_VinculoSeleccionado.Vinculo.PuntoB
            Dim E1 As Boolean = True
            Dim E2 As Boolean = True
            figura.Vinculos.Remove(V2_VinculoSeleccionado.Vinculo)
            V2_VinculoSeleccionado = Nothing
            ' E1 and E2 start true and are cleared as soon as a remaining link touches P1 or P2
            ' respectively.
            For Each V As Vinculo In figura.Vinculos
                If V.PuntoA Is P1 Or V.PuntoB Is P1 Then
                    E1 = False
                End If
                If V.PuntoA Is P2 Or V.PuntoB Is P2 Then
                    E2 = False
                End If
            Next
            If E1 Then
                figura.Puntos.Remove(P1)
            End If
            If E2 Then
                figura.Puntos.Remove(P2)
            End If
            Actualizar()
        End If
    End Sub

    Private Sub MI_Vinc_CrearCuerda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Vinc_CrearCuerda.Click
        CrearCuerda()
    End Sub

    ''' <summary>
    ''' Builds a grid inside a closed loop of four selected points. Starting from the first selected
    ''' point, it follows links to find the next three in order (PB, PC, PD). H, V and D only mark
    ''' which of selected points 1, 2 and 3 are still unused. Each step takes the first unused
    ''' linked point and never backtracks. DividirGrilla runs only if PD links back to PA and closes
    ''' the loop; every other path falls through to the warning.
    ''' </summary>
    Public Sub CrearGrilla()
        If PuntosSeleccionados.Count = 4 Then
            Dim PA As Punto = PuntosSeleccionados(0).Punto
            Dim H As Boolean = True
            Dim V As Boolean = True
            Dim D As Boolean = True
            Dim PB As Punto = Nothing
            Dim PC As Punto = Nothing
            Dim PD As Punto = Nothing
            If ExisteVinculo(PA, PuntosSeleccionados(1).Punto) Then
                PB = PuntosSeleccionados(1).Punto
                H = False
            ElseIf ExisteVinculo(PA, PuntosSeleccionados(2).Punto) Then
                PB = PuntosSeleccionados(2).Punto
                V = False
            ElseIf ExisteVinculo(PA, PuntosSeleccionados(3).Punto) Then
                PB = PuntosSeleccionados(3).Punto
                D = False
            End If
            If PB IsNot Nothing Then
                If H And ExisteVinculo(PB, PuntosSeleccionados(1).Punto) Then
                    PC = PuntosSeleccionados(1).Punto
                    H = False
                ElseIf V And ExisteVinculo(PB, PuntosSeleccionados(2).Punto) Then
                    PC = PuntosSeleccionados(2).Punto
                    V = False
                ElseIf D And ExisteVinculo(PB, PuntosSeleccionados(3).Punto) Then
                    PC = PuntosSeleccionados(3).Punto
                    D = False
                End If
            End If
            If PC IsNot Nothing Then
                If H And ExisteVinculo(PC, PuntosSeleccionados(1).Punto) Then
                    PD = PuntosSeleccionados(1).Punto
                    H = False
                ElseIf V And ExisteVinculo(PC, PuntosSeleccionados(2).Punto) Then
                    PD = PuntosSeleccionados(2).Punto
                    V = False
                ElseIf D And ExisteVinculo(PC, PuntosSeleccionados(3).Punto) Then
                    PD = PuntosSeleccionados(3).Punto
                    D = False
                End If
            End If
            If PD IsNot Nothing Then
                'Ahora ya tengo los 4 puntos
                If ExisteVinculo(PA, PD) Then
                    'Estan los 4 vinculados entre si
                    DividirGrilla(PA, PB, PC, PD)
                    Exit Sub
                End If
            End If
        End If
        'Bueno, llegue hasta aca desde alguna casualidad, entonces me tomo el palo...
        MsgBox("Es necesario seleccionar cuatro puntos vinculados entre sí para crear una grilla", MsgBoxStyle.Exclamation, "MAINTraq ODS")
    End Sub
    ''' <summary>
    ''' Splits a link into a chain of points. It needs either exactly two selected points that are
    ''' linked, or a selected link; otherwise it shows a warning.
    ''' </summary>
    Public Sub CrearCuerda()
        If PuntosSeleccionados.Count = 2 Then
            If ExisteVinculo(PuntosSeleccionados(0).Punto, PuntosSeleccionados(1).Punto) Then
                DividirVinculo()
                Exit Sub
            End If
        End If
        If (V2_VinculoSeleccionado IsNot Nothing) Then
            DividirVinculo()
            Exit Sub
        End If
        MsgBox("Es necesario seleccionar un vinculo o dos puntos vinculados para crear una cuerda", MsgBoxStyle.Exclamation, "MAINTraq ODS")
    End Sub

    ''' <summary>
    ''' Asks how many points to insert, removes the link between the two ends, and replaces it with
    ''' the chain P1, new points, P2. A selected link takes priority over two selected points.
    ''' </summary>
    Private Sub DividirVinculo()
        Dim frm As New FormNuevaCuerda
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim P1 As Punto
            Dim P2 As Punto
            If V2_VinculoSeleccionado IsNot Nothing Then
                P1 = V2_VinculoSeleccionado.Vinculo.PuntoA
                P2 = V2_VinculoSeleccionado.Vinculo.PuntoB
            ElseIf PuntosSeleccionados.Count = 2 Then
                P1 = PuntosSeleccionados(0).Punto
                P2 = PuntosSeleccionados(1).Punto
            Else
                Exit Sub
            End If
            BeginUpdate()
            Dim PV As Punto
            Dim Cu As Cursor = Cursor
            Cursor = Cursors.WaitCursor

            DeleteVinculo(P1, P2)
            Dim NuevosPuntos As New ColeccionDePuntos
            Dim NuevosVinculos As New ColeccionDeVinculos
            Dim IDC As Integer = BuscarMaxIdLibre()
            Dim NC As Integer = BuscarMaxNumeroLibre()
            Dim N1 As Boolean = False
            ' N1 is true when the two ends hold NC-2 and NC-1, in either order, and then the chain
            ' is numbered contiguously. With NC = 11 and ends 9 and 10, the lower end keeps 9,
            ' three new points get 10, 11 and 12, and the upper end becomes 13. Without N1, the
            ' new points would get 11, 12 and 13.
            If P1.Numero + 1 = NC And P2.Numero + 2 = NC Then
                N1 = True
            End If
            If P1.Numero + 2 = NC And P2.Numero + 1 = NC Then
                N1 = True
            End If
            If N1 Then
                ' Swaps the ends so P1 is the lower-numbered one; this also sets the direction in
                ' which the new points are laid out.
                If P1.Numero > P2.Numero Then
                    PV = P1
                    P1 = P2
                    P2 = PV
                End If
                P1.Numero = NC - 2
                NC -= 1
            End If
            ' The span is split into CantidadPuntos + 1 equal steps. Because P1 is moved onto each
            ' new point, the k-th point lands k steps from the start. From x = 0 to x = 10 with
            ' four points, the step is 2 and the points sit at 2, 4, 6 and 8.
            Dim IX As Single = (P2.X - P1.X) / (frm.CantidadPuntos + 1)
            Dim iy As Single = (P2.Y - P1.Y) / (frm.CantidadPuntos + 1)
            Dim IZ As Single = (P2.Z - P1.Z) / (frm.CantidadPuntos + 1)
            For I As Integer = 1 To frm.CantidadPuntos
                PV = New Punto
                ' Ids and numbers run consecutively from the first free values.
                PV.Id = IDC + I - 1
                PV.Numero = NC + I - 1
                PV.X = P1.X + IX
                PV.Y = P1.Y + iy
                PV.Z = P1.Z + IZ
                NuevosPuntos.Add(PV)
                NuevosVinculos.Add(New Vinculo(P1, PV))
                P1 = PV
            Next
            ' Closes the chain by linking the last new point to the far end.
            NuevosVinculos.Add(New Vinculo(P2, PV))
            If N1 Then
                P2.Numero = PV.Numero + 1
            End If
            Figura.AgregarMuchosPuntos(NuevosPuntos, NuevosVinculos)

            Cursor = Cu
            ' The old selection referred to the removed link, so it is cleared.
            V2_VinculoSeleccionado = Nothing
            PuntosSeleccionados.Clear()
            PuntoSeleccionado = Nothing
            EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Fills the quadrilateral PA–PB–PC–PD with a grid. The dialog gives CantidadPuntos1 divisions
    ''' along PA–PB and PD–PC, and CantidadPuntos2 divisions along each line joining them. The four
    ''' border links are removed first, because the grid rebuilds them as its outer rows and
    ''' columns.
    ''' </summary>
    Private Sub DividirGrilla(ByVal PA As Punto, ByVal PB As Punto, ByVal PC As Punto, ByVal PD As Punto)
        Dim frm As New FormNuevaGrilla(PA.Numero, PB.Numero, PC.Numero, PD.Numero)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Cu As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            BeginUpdate()
            DeleteVinculo(PA, PB)
            DeleteVinculo(PC, PB)
            DeleteVinculo(PC, PD)
            DeleteVinculo(PA, PD)
            Dim CP4 As New ColeccionDePuntos
            Dim CP1 As New ColeccionDePuntos
            Dim CP3 As New ColeccionDePuntos
            Dim IDC As Integer = BuscarMaxIdLibre()
            Dim NC As Integer = BuscarMaxNumeroLibre()
            Dim IN1 As Integer = 0
            Dim Renum As Boolean = False
            Dim NINICIAL As Integer
            ' The test holds when the four corner numbers add up to 4·NC−10, the sum of NC−4
            ' through NC−1, as happens when the corners hold the last four numbers. In that case
            ' every grid point is renumbered from NC−4. With NC = 5 and corners 1 to 4, the sum is
            ' 10, (10−6)/4 = 1 = NC−4, so numbering restarts at 1.
            If (PA.Numero + PB.Numero + PC.Numero + PD.Numero - 6) / 4 = NC - 4 Then
                Renum = True
                NINICIAL = NC - 4
            End If

            Dim I1 As Integer = 0
            Dim NuevosPuntos As New ColeccionDePuntos
            Dim NuevosVinculos As New ColeccionDeVinculos
            Dim P As Punto
            ' CP1 collects the points from PA to PB with both ends included, CantidadPuntos1 + 1
            ' in all. CP3 does the same from PD to PC, so CP1(i) and CP3(i) face each other.
            Dim IX1 As Single = (PB.X - PA.X) / frm.CantidadPuntos1
            Dim iy1 As Single = (PB.Y - PA.Y) / frm.CantidadPuntos1
            Dim IZ1 As Single = (PB.Z - PA.Z) / frm.CantidadPuntos1
            CP1.Add(PA)
            For I As Integer = 1 To frm.CantidadPuntos1 - 1
                P = New Punto
                ' I1 is shared by all the loops, so new points get consecutive numbers and ids in
                ' the order they are created.
                P.Numero = NC + I1
                P.Id = IDC + I1
                I1 += 1
                P.X = PA.X + IX1 * I
                P.Y = PA.Y + iy1 * I
                P.Z = PA.Z + IZ1 * I
                CP1.Add(P)
                NuevosPuntos.Add(P)
            Next
            If Renum Then PB.Numero = NC + I1
            CP1.Add(PB)

            Dim IX3 As Single = (PC.X - PD.X) / frm.CantidadPuntos1
            Dim iy3 As Single = (PC.Y - PD.Y) / frm.CantidadPuntos1
            Dim IZ3 As Single = (PC.Z - PD.Z) / frm.CantidadPuntos1
            CP3.Add(PD)
            For I As Integer = 1 To frm.CantidadPuntos1 - 1
                P = New Punto
                P.Numero = NC + I1
                P.Id = IDC + I1
                I1 += 1
                P.X = PD.X + IX3 * I
                P.Y = PD.Y + iy3 * I
                P.Z = PD.Z + IZ3 * I
                CP3.Add(P)
                NuevosPuntos.Add(P)
            Next
            CP3.Add(PC)

            Dim I2 As Integer = 0
            Dim IX2 As Single
            Dim iy2 As Single
            Dim IZ2 As Single
            Dim CP2 As ColeccionDePuntos

            ' Each CP2 is one column from CP1(I) to CP3(I), with CantidadPuntos2 − 1 new points
            ' between them; CA keeps the columns in order.
            Dim CA As New ArrayList
            For I As Integer = 0 To CP1.Count - 1
                CP2 = New ColeccionDePuntos
                CP2.Add(CP1(I))
                IX2 = (CP3(I).X - CP1(I).X) / frm.CantidadPuntos2
                iy2 = (CP3(I).Y - CP1(I).Y) / frm.CantidadPuntos2
                IZ2 = (CP3(I).Z - CP1(I).Z) / frm.CantidadPuntos2
                ' With Renum, the column's first point, its inner points and its last point are
                ' numbered in that order, so the whole grid is numbered column by column from
                ' NINICIAL.
                If Renum Then CP1(I).Numero = NINICIAL + IN1
                If Renum Then IN1 += 1
                For J As Integer = 1 To frm.CantidadPuntos2 - 1
                    P = New Punto
                    P.Numero = NC + I1
                    P.Id = IDC + I1
                    I1 += 1
                    P.X = CP1(I).X + IX2 * J
                    P.Y = CP1(I).Y + iy2 * J
                    P.Z = CP1(I).Z + IZ2 * J
                    If Renum Then P.Numero = NINICIAL + IN1
                    If Renum Then IN1 += 1
                    NuevosPuntos.Add(P)
                    CP2.Add(P)
                Next
                If Renum Then CP3(I).Numero = NINICIAL + IN1
                If Renum Then IN1 += 1
                CP2.Add(CP3(I))
                CA.Add(CP2)
            Next

            ' Links each point to the next one in its column.
            For I As Integer = 0 To CA.Count - 1
                CP2 = CA(I)
                For J As Integer = 0 To CP2.Count - 2
                    NuevosVinculos.Add(New Vinculo(CP2(J), CP2(J + 1)))
                Next
            Next
            ' Links each point to the point in the same position of the next column, which forms
            ' the rows. With CantidadPuntos1 = 2 and CantidadPuntos2 = 3 there are 3 columns of 4
            ' points, giving 9 column links and 8 row links.
            For I As Integer = 0 To CA.Count - 2
                CP2 = CA(I)
                Dim CP2SIG As ColeccionDePuntos = CA(I + 1)
                For J As Integer = 0 To CP2.Count - 1
                    NuevosVinculos.Add(New Vinculo(CP2(J), CP2SIG(J)))
                Next
            Next
            Figura.AgregarMuchosPuntos(NuevosPuntos, NuevosVinculos)

            Cursor = Cu
            EndUpdate()
        End If

    End Sub
    Private Sub CrearCubo()
        AgregarCubo()
    End Sub

#End Region

#End Region

#Region "Propiedades Publicas"
    Public ReadOnly Property Animando() As Boolean
        Get
            Return V2_Animando
        End Get
    End Property
    ''' <summary>
    ''' Paused means an animation is running while its timer is stopped.
    ''' </summary>
    Public ReadOnly Property Pausado() As Boolean
        Get
            Return Animando And Not T_Animacion.Enabled
        End Get
    End Property
    Public Property VelocidadAnimacion() As EnuVelocidadAnimacion
        Get
            Return DeltaAnimacion
        End Get
        Set(ByVal value As EnuVelocidadAnimacion)
            DeltaAnimacion = value
        End Set
    End Property

    Public Property ModoOperacion() As EnuModoOperacion
        Get
            Return _ModoOperacion
        End Get
        Set(ByVal value As EnuModoOperacion)
            ' Does nothing when the mode is unchanged, so reassigning the same mode neither raises
            ' the event nor restarts a numbering pass.
            Dim Cambio As Boolean = Not value = _ModoOperacion
            If Cambio Then
                ' Leaving Numerar in the middle of a pass commits the numbers before the mode
                ' changes.
                If _ModoOperacion = EnuModoOperacion.Numerar And V2_NumeracionComenzada Then
                    FinalizarNumeracion()
                End If
                V2_ModoAnterior = _ModoOperacion
                _ModoOperacion = value
                ' The event fires after the new mode is stored, but before the cursor and
                ' numbering state for that mode are set up.
                RaiseEvent OnModoOperacionChanges()
                Select Case value
                    Case EnuModoOperacion.Dibujar
                        Cursor = Cursores.Lapiz
                        ' Entering Dibujar drops any selection.
                        If PuntoSeleccionado IsNot Nothing Then
                            PuntosSeleccionados.Clear()
                            PuntoSeleccionado = Nothing
                        End If
                    ' Mover keeps whatever cursor is already set.
                    Case EnuModoOperacion.Mover
                    Case EnuModoOperacion.Rotar
                        Cursor = Cursores.Rotar
                    Case EnuModoOperacion.Transladar
                        Cursor = Cursores.DesplazarFigura
                    Case EnuModoOperacion.Seleccionar
                        Cursor = Cursors.Default
                    Case EnuModoOperacion.Numerar
                        Cursor = Cursors.Default
                        ' Entering Numerar always starts a fresh pass, discarding any pending new
                        ' numbers.
                        IniciarNumeracion()
                End Select
                Actualizar()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Both visibility setters redraw on every assignment, even when the value does not change.
    ''' </summary>
    Public Property EjesVisibles() As Boolean
        Get
            Return _EjesVisibles
        End Get
        Set(ByVal value As Boolean)
            _EjesVisibles = value
            Actualizar()
        End Set
    End Property
    Public Property PuntosVisibles() As Boolean
        Get
            Return _PuntosVisibles
        End Get
        Set(ByVal value As Boolean)
            _PuntosVisibles = value
            Actualizar()
        End Set
    End Property

#End Region

End Class
