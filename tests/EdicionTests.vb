Imports Dalnolix
Imports Dalnolix.MAINTraqODS
Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' Building and editing a figure, and keeping it on disk.
''' </summary>
Public Class EdicionTests

    ''' <summary>
    ''' AbrirVentana sets these through ByRef in each test that opens a window, and Seleccionar and
    ''' Seleccionados then act on that window's figure. Tests that shadow Figura with a local
    ''' FiguraODS reach this field as Me.Figura.
    ''' </summary>
    Private Anim As Animador3D
    Private Figura As FiguraODSPresentacion

    ''' <summary>
    ''' Campo looks for the field on the object and its base types, and also under a leading
    ''' underscore. That lets it serve for the window's menu and for the canvas's context menu
    ''' alike.
    ''' </summary>
    Private Function Menu(ByVal F As Object, ByVal Nombre As String) As MenuItem
        Return Campo(Of MenuItem)(F, Nombre)
    End Function

    ''' <summary>
    ''' Each dialog answer is armed before the click that opens it. PerformClick does not return
    ''' until the modal dialog closes, and the 30 ms timer of AlAbrirse answers it in the meantime.
    ''' </summary>
    <Fact>
    Public Sub ArchivoGuardaAbreYDescartaConSusPreguntas()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' CrearCubo leaves the figure unsaved, so the asterisk follows the default name.
            Assert.Equal("Nueva Figura* - MAINTraq ODS 2.0", F.Text)
            Dim Ruta As String = ArchivoTemporal(".ods")
            ResponderArchivo(Ruta)
            Menu(F, "MI_GuardarFigura").PerformClick()
            ' Saving makes the file name, without its extension, the title and drops the asterisk.
            Assert.Equal(IO.Path.GetFileNameWithoutExtension(Ruta) & " - MAINTraq ODS 2.0", F.Text)

            Figura.Puntos(0).X = 10
            Assert.EndsWith("* - MAINTraq ODS 2.0", F.Text)
            ResponderMensaje(DialogResult.Cancel)
            Menu(F, "MI_NuevaFigura").PerformClick()
            ' Cancel on the unsaved-changes question keeps all 8 cube points.
            Assert.Equal(8, Figura.Puntos.Count)
            ResponderMensaje(DialogResult.No)
            Menu(F, "MI_NuevaFigura").PerformClick()
            ' No discards the changes without saving, leaving an empty figure under the default
            ' title.
            Assert.Equal(0, Figura.Puntos.Count)
            Assert.Equal("Nueva Figura - MAINTraq ODS 2.0", F.Text)

            ResponderArchivo(Ruta)
            Menu(F, "MI_AbrirFigura").PerformClick()
            ' The reopened file holds the cube as it was saved, before X was changed, with its 12
            ' links.
            Assert.Equal(12, Figura.Vinculos.Count)
            ' Guardar writes an opened figure back to its file without asking.
            Figura.Puntos(0).X = 10
            Menu(F, "MI_Guardar").PerformClick()
            Assert.DoesNotContain("*", F.Text)
            Dim Leida As New FiguraODS
            ' A fresh FiguraODS read straight from the file shows that the change reached the
            ' disk.
            Assert.Equal(ResultadoLectura.Ok, Service.GetFigure(Ruta, Leida))
            Assert.Equal(10.0F, Leida.Puntos(0).X)
        End Using
    End Sub

    ''' <summary>
    ''' This is a round trip through Service.GuardarFigura and Service.GetFigure with no window,
    ''' which is why the local Figura shadows the field.
    ''' </summary>
    <Fact>
    Public Sub LaFiguraVuelveEnteraDelArchivo()
        Dim Figura As New FiguraODS
        Dim A As New Punto With {.Id = 1, .Numero = 5, .X = 1.5F, .Y = -2, .Z = 300}
        Dim B As New Punto With {.Id = 2, .Numero = 6}
        ' SetSentidoX marks X as measured with direction -1. Y is never set, so it must read back
        ' as not measured.
        A.SetSentidoX(True, -1)
        A.SetSentidoZ(True, 1)
        Figura.Puntos.Add(A)
        Figura.Puntos.Add(B)
        Figura.Vinculos.Add(New Vinculo(A, B))
        Figura.Etiquetas.Add(New Etiqueta With {.X = 3, .Y = 4, .Z = 5, .Texto = "Cojinete"})
        Dim M As New MedicionODS With {.Nombre = "Ensayo", .Fecha = New Date(2024, 5, 17, 10, 30, 0), .CPM = 1780, .Comentarios = "Lado acople"}
        M.MedicionesDePunto.Add(New MedicionDePunto With {.Punto = 5, .Amp_X = 2.5F, .Fase_X = 90, .Amp_Z = 1, .Fase_Z = 180})
        Figura.MedicionesODS.Add(M)
        Dim Ruta As String = ArchivoTemporal(".ods")
        Assert.True(Service.GuardarFigura(Figura, Ruta))

        Dim Leida As New FiguraODS
        Assert.Equal(ResultadoLectura.Ok, Service.GetFigure(Ruta, Leida))
        Dim L As Punto = Leida.Puntos(0)
        Assert.Equal({5.0F, 1.5F, -2, 300, -1, 1}, {L.Numero, L.X, L.Y, L.Z, L.SentidoX, L.SentidoZ})
        Assert.Equal({True, False, True}, {L.HayMedX, L.HayMedY, L.HayMedZ})
        ' Same rather than Equal: the end of the read link is the very object held in the read
        ' Puntos list.
        Assert.Same(Leida.Puntos(1), Leida.Vinculos(0).PuntoB)
        Assert.Equal("Cojinete", Leida.Etiquetas(0).Texto)
        Dim LM As MedicionODS = Leida.MedicionesODS(0)
        Assert.Equal({"Ensayo", "Lado acople"}, {LM.Nombre, LM.Comentarios})
        ' The whole date is compared, hour and minute included.
        Assert.Equal(M.Fecha, LM.Fecha)
        Assert.Equal({5.0F, 2.5F, 90, 1, 180}, {LM.MedicionesDePunto(0).Punto, LM.MedicionesDePunto(0).Amp_X, LM.MedicionesDePunto(0).Fase_X, LM.MedicionesDePunto(0).Amp_Z, LM.MedicionesDePunto(0).Fase_Z})
    End Sub

    ''' <summary>
    ''' Each kind of bad file gives its own ResultadoLectura, and the window reports the failure and
    ''' stays on a usable figure.
    ''' </summary>
    <Fact>
    Public Sub UnArchivoAjenoDañadoOMasNuevoNoSeLee()
        Dim Figura As New FiguraODS
        Dim A As New Punto With {.Id = 1}, B As New Punto With {.Id = 2}
        Figura.Puntos.Add(A)
        Figura.Puntos.Add(B)
        Figura.Vinculos.Add(New Vinculo(A, B))
        Dim Ruta As String = ArchivoTemporal(".ods")
        Service.GuardarFigura(Figura, Ruta)
        ' Byte 30 is flipped below with XOR &HFF, which inverts every bit, and a second identical
        ' XOR restores it.
        Dim Bytes() As Byte = IO.File.ReadAllBytes(Ruta)

        ' A changed byte no longer matches the checksum.
        Bytes(30) = CByte(Bytes(30) Xor &HFF)
        IO.File.WriteAllBytes(Ruta, Bytes)
        Assert.Equal(ResultadoLectura.ErrorLectura, Service.GetFigure(Ruta, New FiguraODS))

        ' Version 201 is newer than this program's 200.
        Bytes(30) = CByte(Bytes(30) Xor &HFF)
        ' With byte 30 restored first, byte 11 is the only change from the saved file.
        Bytes(11) = 201
        IO.File.WriteAllBytes(Ruta, Bytes)
        Assert.Equal(ResultadoLectura.ArchivoMasNuevo, Service.GetFigure(Ruta, New FiguraODS))

        ' Plain text does not even begin like a figure file.
        IO.File.WriteAllText(Ruta, "no es una figura")
        Assert.Equal(ResultadoLectura.ErrorArchivo, Service.GetFigure(Ruta, New FiguraODS))

        ' A link whose point is missing, after one whose points are there.
        Dim C As New Punto With {.Id = 3}
        Figura.Puntos.Add(C)
        Figura.Vinculos.Clear()
        Figura.Vinculos.Add(New Vinculo(A, C))
        Figura.Vinculos.Add(New Vinculo(A, B))
        ' B leaves Puntos only after both links are made, so the saved figure still has the link
        ' A-B with an end that is not among its points.
        Figura.Puntos.Remove(B)
        Service.GuardarFigura(Figura, Ruta)
        Assert.Equal(ResultadoLectura.ErrorDatos, Service.GetFigure(Ruta, New FiguraODS))

        ' The window says so and stays on a new figure.
        IO.File.WriteAllText(Ruta, "no es una figura")
        ' Me.Figura is needed because the local Figura shadows the field that AbrirVentana must
        ' fill.
        Using F = AbrirVentana(Anim, Me.Figura)
            ' OK closes the error message shown by AbrirFigura, and ResponderMensaje keeps its
            ' text in UltimoMensaje.
            ResponderMensaje(DialogResult.OK)
            Anim.AbrirFigura(Ruta)
            Assert.Equal("El archivo seleccionado no corresponde a MAINTraq ODS", UltimoMensaje)
            Assert.True(Me.Figura.EsFiguraNueva)
        End Using
    End Sub

    ''' <summary>
    ''' The canvas's own menu builds the cube with the dialog's default sizes: 8 corners and 12
    ''' edges, three at each corner.
    ''' </summary>
    <Fact>
    Public Sub CrearCuboDesdeElMenuDelFondo()
        Using F = AbrirVentana(Anim, Figura)
            AlAbrirse(Of FormNuevoCubo)(Sub(D) Pulsar(D, "B_Aceptar"))
            Menu(Anim, "MI_CrearCubo").PerformClick()
            Assert.Equal(8, Figura.Puntos.Count)
            Assert.Equal(12, Figura.Vinculos.Count)
            For Each P As Punto In Figura.Puntos
                Assert.Equal(3, Figura.Vinculos.Cast(Of Vinculo).Count(Function(V) V.PuntoA Is P OrElse V.PuntoB Is P))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CuerdaYGrillaNumeranSusPuntos()
        Using F = AbrirVentana(Anim, Figura)
            ' With nothing selected, Insertar cuerda is refused with a message about the cuerda.
            ResponderMensaje(DialogResult.OK)
            Menu(F, "MI_InsertarCuerda").PerformClick()
            Assert.Contains("cuerda", UltimoMensaje)
            CrearCubo(F)

            ' A cuerda of 3 on the link 7-8, the two highest numbers: the new points take 8, 9 and
            ' 10 from point 7 on, and the old point 8 becomes 11.
            Seleccionar(7, 8)
            AlAbrirse(Of FormNuevaCuerda)(Sub(D)
                                              Control(Of NumericUpDown)(D, "NUD_Puntos").Value = 3
                                              Pulsar(D, "B_Aceptar")
                                          End Sub)
            Menu(F, "MI_InsertarCuerda").PerformClick()
            ' The 3 new points split the link 7-8 into 4 pieces, so 12 - 1 + 4 = 15 links.
            Assert.Equal(15, Figura.Vinculos.Count)
            ' The link runs from X 200 to X 0, and its 4 equal pieces set the points 50 apart.
            Assert.Equal({200.0F, 150, 100, 50, 0}, {7, 8, 9, 10, 11}.Select(Function(N) PuntoPantalla(Figura, N).Punto.X).ToArray)

            ' A grilla on the selection at this point is refused with a message too.
            ResponderMensaje(DialogResult.OK)
            Menu(F, "MI_InsertarGrilla").PerformClick()
            Assert.Contains("grilla", UltimoMensaje)
        End Using

        ' A second window gets its own new cube, and AbrirVentana fills Anim and Figura again.
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' A 2 x 2 grilla on the face 5-6-7-8 (the four highest numbers) is numbered again column
            ' by column from 5: its centre is 9 and the old corners 6, 7 and 8 become 11, 13 and 7.
            Seleccionar(5, 6, 7, 8)
            AlAbrirse(Of FormNuevaGrilla)(Sub(D)
                                              Control(Of NumericUpDown)(D, "NUD_Puntos1").Value = 2
                                              Control(Of NumericUpDown)(D, "NUD_Puntos2").Value = 2
                                              Pulsar(D, "B_Aceptar")
                                          End Sub)
            Menu(F, "MI_InsertarGrilla").PerformClick()
            ' A 2 x 2 grilla adds a midpoint on each of the face's 4 edges plus one centre: 8 + 5
            ' = 13.
            Assert.Equal(13, Figura.Puntos.Count)
            ' The 4 face edges become 8 pieces, and the centre gets 4 links to the midpoints: 12 +
            ' 4 + 4 = 20.
            Assert.Equal(20, Figura.Vinculos.Count)
            Dim Centro As Punto = PuntoPantalla(Figura, 9).Punto
            ' This is the middle of the face at Z 200 on a cube of side 200.
            Assert.Equal({100.0F, 100, 200}, {Centro.X, Centro.Y, Centro.Z})
            Assert.Equal({200.0F, 0}, {PuntoPantalla(Figura, 11).Punto.X, PuntoPantalla(Figura, 11).Punto.Y})
            Assert.Equal({0.0F, 200}, {PuntoPantalla(Figura, 7).Punto.X, PuntoPantalla(Figura, 7).Punto.Y})
        End Using
    End Sub

    ''' <summary>
    ''' Sets up a selection as clicks would leave it: the list holds the given points and the first
    ''' one is current. A number with no point adds Nothing.
    ''' </summary>
    Private Sub Seleccionar(ParamArray Numeros() As Integer)
        Figura.PuntosSeleccionados.Clear()
        For Each N As Integer In Numeros
            Figura.PuntosSeleccionados.Add(PuntoPantalla(Figura, N))
        Next
        Figura.PuntoSeleccionado = PuntoPantalla(Figura, Numeros(0))
    End Sub

    <Fact>
    Public Sub DibujarAgregaVinculosYSeAjustaAPuntosYVinculos()
        Using F = AbrirVentana(Anim, Figura)
            ' After key D, a drag makes a point at each end and the link between them.
            Tecla(Anim, Keys.D)
            Dim Cx As Integer = Anim.Width \ 2, Cy As Integer = Anim.Height \ 2
            ' A level drag, 200 pixels wide and 40 pixels below the centre of the canvas.
            Arrastrar(Anim, Cx - 100, Cy + 40, Cx + 100, Cy + 40)
            Assert.Equal(2, Figura.Puntos.Count)
            Assert.Equal(1, Figura.Vinculos.Count)
            ' The end snaps to an axis through the start, so two coordinates are shared.
            Dim A As Punto = Figura.Puntos(0), B As Punto = Figura.Puntos(1)
            ' Exactly two of the three coordinate pairs match, so the link lies along one axis.
            Assert.Equal(2, {A.X = B.X, A.Y = B.Y, A.Z = B.Z}.Count(Function(Igual) Igual))

            ' Starting on the middle of the link splits it.
            Dim PA As Point = EnPantalla(Anim, Figura.PuntosPantalla(0)), PB As Point = EnPantalla(Anim, Figura.PuntosPantalla(1))
            Dim Medio As New Point((PA.X + PB.X) \ 2, (PA.Y + PB.Y) \ 2)
            ' The split adds the middle point and the drag adds its end, so 2 + 2 = 4 points. The
            ' two halves plus the new link make 3 links.
            Arrastrar(Anim, Medio.X, Medio.Y, Medio.X, Medio.Y - 80)
            Assert.Equal(4, Figura.Puntos.Count)
            Assert.Equal(3, Figura.Vinculos.Count)

            ' From one end to the other snaps to both points and adds the link once.
            Arrastrar(Anim, PA.X + 3, PA.Y - 2, PB.X - 2, PB.Y + 3)
            Arrastrar(Anim, PA.X, PA.Y, PB.X, PB.Y)
            Assert.Equal(4, Figura.Puntos.Count)
            ' The link A-B has been gone since the split, so 3 + 1 = 4 links. Of the two drags
            ' between A and B, the first a few pixels off each point, only one adds it.
            Assert.Equal(4, Figura.Vinculos.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Shift-clicks add to the selection, the rubber band replaces it, and the arrow keys step it
    ''' one number at a time.
    ''' </summary>
    <Fact>
    Public Sub SeleccionarConClicShiftRecuadroYFlechas()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Tecla(Anim, Keys.S)
            Dim P7 As Point = EnPantalla(Anim, PuntoPantalla(Figura, 7))
            Dim P1 As Point = EnPantalla(Anim, PuntoPantalla(Figura, 1))
            Raton(Anim, "MouseDown", P7.X, P7.Y)
            Raton(Anim, "MouseUp", P7.X, P7.Y)
            ' Only the KeyDown of Shift is sent here, so the key counts as held for the next click
            ' until its KeyUp comes.
            Tecla(Anim, Keys.ShiftKey Or Keys.Shift, "OnKeyDown")
            Raton(Anim, "MouseDown", P1.X, P1.Y)
            Raton(Anim, "MouseUp", P1.X, P1.Y)
            Tecla(Anim, Keys.ShiftKey Or Keys.Shift, "OnKeyUp")
            ' Seleccionados sorts the numbers, so the order of the clicks does not matter.
            Assert.Equal({1, 7}, Seleccionados)

            ' The rubber band from the top left corner to the centre takes what lies inside.
            Arrastrar(Anim, 2, 2, Anim.Width \ 2, Anim.Height \ 2)
            ' The expected points are those whose screen positions, found with the same
            ' EnPantalla, lie inside the band's rectangle.
            Dim Dentro = Figura.PuntosPantalla.Cast(Of ClsPuntoPantalla).Where(Function(P) New Rectangle(2, 2, Anim.Width \ 2 - 2, Anim.Height \ 2 - 2).Contains(EnPantalla(Anim, P)))
            Assert.NotEmpty(Dentro)
            Assert.Equal(Dentro.Select(Function(P) P.Punto.Numero).ToArray, Seleccionados)

            Seleccionar(7)
            ' Right goes from 7 to the next number, 8.
            Tecla(Anim, Keys.Right)
            Assert.Equal(8, Figura.PuntoSeleccionado.Punto.Numero)
            Tecla(Anim, Keys.Right)
            Tecla(Anim, Keys.Left)
            Tecla(Anim, Keys.Left)
            ' From 8, the highest number, one Right and two Lefts end on 7. So the step past 8 is
            ' undone by the Left after it, and only the single point 7 stays selected.
            Assert.Equal({7}, Seleccionados)
        End Using
    End Sub

    ''' <summary>
    ''' The numbers of the selected points in ascending order, ready to compare with arrays.
    ''' </summary>
    Private Function Seleccionados() As Integer()
        Return Figura.PuntosSeleccionados.Cast(Of ClsPuntoPantalla).Select(Function(P) P.Punto.Numero).OrderBy(Function(N) N).ToArray
    End Function

    ''' <summary>
    ''' Key M drags a point along one world axis, and a right release or Esc undoes the drag.
    ''' </summary>
    <Fact>
    Public Sub MoverLlevaElPuntoPorUnEjeYSeDeshace()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Tecla(Anim, Keys.M)
            Dim P As ClsPuntoPantalla = PuntoPantalla(Figura, 7)
            Dim Inicio As Point = EnPantalla(Anim, P)
            ' 60 pixels along the screen direction of world X.
            Dim V As PointF = Figura.Vista.VectorX
            ' VectorX is the screen image of one world X unit. Screen Y grows downward while the
            ' view's Y grows upward, which is why the destination subtracts, as EnPantalla does.
            Dim Largo As Double = Math.Sqrt(V.X ^ 2 + V.Y ^ 2)
            Dim Destino As New Point(CInt(Inicio.X + 60 * V.X / Largo), CInt(Inicio.Y - 60 * V.Y / Largo))
            Arrastrar(Anim, Inicio.X, Inicio.Y, Destino.X, Destino.Y)
            ' Point 7 of the cube stands at 200 on each axis. The drag along the image of X raises
            ' X and leaves Y and Z alone.
            Assert.True(P.Punto.X > 200)
            Assert.Equal({200.0F, 200}, {P.Punto.Y, P.Punto.Z})
            Dim Final As Point = EnPantalla(Anim, P)
            ' The point ends within 2 pixels of where the drag ended.
            Assert.InRange(Final.X, Destino.X - 2, Destino.X + 2)
            Assert.InRange(Final.Y, Destino.Y - 2, Destino.Y + 2)

            ' A right release, or Esc, puts the point back where the drag began. The right release
            ' arrives with the left button still held.
            Dim X As Single = P.Punto.X
            Inicio = Final
            Raton(Anim, "MouseDown", Inicio.X, Inicio.Y)
            Raton(Anim, "MouseMove", Inicio.X, Inicio.Y + 10)
            Raton(Anim, "MouseMove", Inicio.X, Inicio.Y + 40)
            ' During the drag the point has moved away from where it started.
            Assert.NotEqual({X, 200.0F, 200}, {P.Punto.X, P.Punto.Y, P.Punto.Z})
            Raton(Anim, "MouseUp", Inicio.X, Inicio.Y + 40, MouseButtons.Left Or MouseButtons.Right)
            Assert.Equal({X, 200.0F, 200}, {P.Punto.X, P.Punto.Y, P.Punto.Z})
            Raton(Anim, "MouseDown", Inicio.X, Inicio.Y)
            Raton(Anim, "MouseMove", Inicio.X + 10, Inicio.Y)
            Raton(Anim, "MouseMove", Inicio.X + 40, Inicio.Y)
            ' Esc arrives while the button is still down, before the release.
            Tecla(Anim, Keys.Escape)
            Raton(Anim, "MouseUp", Inicio.X + 40, Inicio.Y)
            Assert.Equal({X, 200.0F, 200}, {P.Punto.X, P.Punto.Y, P.Punto.Z})
        End Using
    End Sub

    ''' <summary>
    ''' Clicked points take 1, 2 and 3 in click order. On leaving the mode, the rest are renumbered
    ''' after them.
    ''' </summary>
    <Fact>
    Public Sub NumerarPorClicsEnOrden()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' The clicks land where the points show after a pan.
            Tecla(Anim, Keys.T)
            ' EnPantalla adds Vista.OffsetX and OffsetY, so it finds the points wherever the pan
            ' moved them.
            Arrastrar(Anim, 100, 100, 140, 75)
            PulsarBoton(F, "TBB_ModoNumerar")
            Dim Puntos = {8, 7, 6}.Select(Function(N) PuntoPantalla(Figura, N)).ToArray
            For Each P As ClsPuntoPantalla In Puntos
                Dim S As Point = EnPantalla(Anim, P)
                ' A MouseUp alone is enough to number a point in this mode.
                Raton(Anim, "MouseUp", S.X, S.Y)
            Next
            ' Leaving the mode gives the points not clicked the numbers that follow, in figure order.
            Tecla(Anim, Keys.R)
            Assert.Equal({1, 2, 3}, Puntos.Select(Function(P) P.Punto.Numero).ToArray)
            ' The first five points in figure order were 1 to 5 and now take 4 to 8.
            Assert.Equal({4, 5, 6, 7, 8}, Figura.Puntos.Cast(Of Punto).Take(5).Select(Function(P) P.Numero).ToArray)
            ' PuntosPantalla is kept sorted by the new numbers.
            Assert.Equal(Enumerable.Range(1, 8), Figura.PuntosPantalla.Cast(Of ClsPuntoPantalla).Select(Function(P) P.Punto.Numero))

            ' Points read from a file in any order are kept by number.
            Dim Desordenada As New FiguraODS
            ' Numbers 40 down to 1 are added and saved in that reverse order.
            For N As Integer = 40 To 1 Step -1
                Desordenada.Puntos.Add(New Punto With {.Id = N, .Numero = N})
            Next
            Dim Ruta As String = ArchivoTemporal(".ods")
            Service.GuardarFigura(Desordenada, Ruta)
            Anim.AbrirFigura(Ruta)
            Assert.Equal(Enumerable.Range(1, 40), Figura.PuntosPantalla.Cast(Of ClsPuntoPantalla).Select(Function(P) P.Punto.Numero))
        End Using
    End Sub

    ''' <summary>
    ''' The point and link menus and the Supr key edit the cube, and no link is left on a deleted
    ''' point.
    ''' </summary>
    <Fact>
    Public Sub LosMenusDelPuntoYDelVinculoYLaTeclaSupr()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Seleccionar(1)
            AlAbrirse(Of FormNuevoPunto)(Sub(D)
                                             Control(Of NumericUpDown)(D, "NUD_X").Value = 10
                                             D.DialogResult = DialogResult.OK
                                         End Sub)
            Menu(Anim, "MI_Desplazar").PerformClick()
            ' Point 1 ends at X 10 once Desplazar accepts the dialog.
            Assert.Equal(10.0F, PuntoPantalla(Figura, 1).Punto.X)
            Menu(Anim, "MI_Centrar").PerformClick()
            ' Centrar moves the camera's X to the selected point's X.
            Assert.Equal(10.0F, Figura.Vista.CamaraX)

            Seleccionar(1, 7)
            Menu(Anim, "MI_Vincular").PerformClick()
            ' Vincular links the two selected points, and Desvincular removes that link again.
            Assert.Equal(13, Figura.Vinculos.Count)
            Menu(Anim, "MI_Desvincular").PerformClick()
            Assert.Equal(12, Figura.Vinculos.Count)

            Seleccionar(1)
            ResponderMensaje(DialogResult.Yes)
            Menu(Anim, "MI_Eliminar").PerformClick()
            Assert.Equal(7, Figura.Puntos.Count)
            ' A cube corner has 3 links, and they go with it: 12 - 3 = 9.
            Assert.Equal(9, Figura.Vinculos.Count)

            ' A click on the link 2-3 selects it; deleting it keeps its ends, which have other links.
            Tecla(Anim, Keys.S)
            Dim A As Point = EnPantalla(Anim, PuntoPantalla(Figura, 2)), B As Point = EnPantalla(Anim, PuntoPantalla(Figura, 3))
            ' A click halfway between the screen positions of points 2 and 3 lands on their link.
            Raton(Anim, "MouseDown", (A.X + B.X) \ 2, (A.Y + B.Y) \ 2)
            Raton(Anim, "MouseUp", (A.X + B.X) \ 2, (A.Y + B.Y) \ 2)
            ResponderMensaje(DialogResult.Yes)
            Menu(Anim, "MI_EliminarVinculo").PerformClick()
            ' One link fewer, 9 - 1 = 8, and all 7 points stay.
            Assert.Equal(8, Figura.Vinculos.Count)
            Assert.Equal(7, Figura.Puntos.Count)

            ' Deleting the link 6-7 after 6-2 and 6-5 are gone leaves 6 loose, so it goes too.
            Seleccionar(6)
            ResponderMensaje(DialogResult.Yes)
            Tecla(Anim, Keys.Delete)
            Assert.Equal(6, Figura.Puntos.Count)
            Assert.Equal(5, Figura.Vinculos.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The Punto tab's check boxes and the number dialog write straight to the selected point.
    ''' </summary>
    <Fact>
    Public Sub LaFichaPuntoCambiaSentidosYNumero()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Seleccionar(1)
            Dim P As Punto = PuntoPantalla(Figura, 1).Punto
            ' Checking CB_X_Neg marks X as measured with direction -1, and unchecking it clears
            ' the mark.
            Control(Of CheckBox)(F, "CB_X_Neg").Checked = True
            Assert.Equal({True, False}, {P.HayMedX, P.HayMedY})
            Assert.Equal(-1.0F, P.SentidoX)
            Control(Of CheckBox)(F, "CB_X_Neg").Checked = False
            Assert.False(P.HayMedX)

            ' A number in use asks first; No leaves the number as it was.
            ResponderMensaje(DialogResult.No)
            AlAbrirse(Of FormCambiarNumeroDePunto)(Sub(D)
                                                       Control(Of TextBox)(D, "TB_Numero").Text = "2"
                                                       Pulsar(D, "B_Aceptar")
                                                   End Sub)
            Pulsar(F, "B_CambiarPunto")
            Assert.StartsWith("Ya existe un punto con el numero 2", UltimoMensaje)
            Assert.Equal(1, P.Numero)
            AlAbrirse(Of FormCambiarNumeroDePunto)(Sub(D)
                                                       Control(Of TextBox)(D, "TB_Numero").Text = "20"
                                                       Pulsar(D, "B_Aceptar")
                                                   End Sub)
            Pulsar(F, "B_CambiarPunto")
            Assert.Equal(20, P.Numero)
            ' The tab's label shows the new number at once.
            Assert.Equal("20", Control(Of Label)(F, "L_Punto_Num").Text)
            ' Ten digits fit in the box; past the largest number it takes the largest.
            AlAbrirse(Of FormCambiarNumeroDePunto)(Sub(D)
                                                       Control(Of TextBox)(D, "TB_Numero").Text = "9999999999"
                                                       Pulsar(D, "B_Aceptar")
                                                   End Sub)
            Pulsar(F, "B_CambiarPunto")
            ' 9999999999 is past Integer.MaxValue, 2147483647, so the point takes that largest
            ' value.
            Assert.Equal(Integer.MaxValue, P.Numero)
        End Using
    End Sub

End Class
