Imports Dalnolix
Imports Dalnolix.MAINTraqODS
Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' Measurements (.odm), measuring directions and the animation.
''' </summary>
Public Class MedicionesTests

    ''' <summary>
    ''' As in the other test classes, these are set by AbrirVentana in the tests that open a window.
    ''' </summary>
    Private Anim As Animador3D
    Private Figura As FiguraODSPresentacion

    <Fact>
    Public Sub UnOdmSeLeeUniendoLosRegistrosDeUnPunto()
        ' Each row is one record. Judging by the checks, the first number is the point, the second
        ' the axis (1 X, 2 Y, 3 Z), then amplitude and phase. The two records of point 1 merge
        ' into one MedicionDePunto, so three records give two points.
        Dim Archivo As String = EscribirOdm({{1, 1, 2.5F, 30}, {2, 2, 0.7F, 180}, {1, 3, 1.5F, 90}})
        Dim Mediciones As New ColeccionDeMedicionesODS
        Assert.Equal(ResultadoLectura.Ok, Service.CargarMediciones(Archivo, Mediciones))
        Dim M As MedicionODS = Mediciones(0)
        ' The stored name comes back padded, so it is compared trimmed.
        Assert.Equal("Ensayo 1", M.Nombre.Trim)
        Assert.Equal(1780, M.CPM)
        ' The time is stored as UTC and read back as local time.
        Assert.Equal(New Date(2024, 5, 17, 10, 30, 0, DateTimeKind.Utc).ToLocalTime, M.Fecha)
        Assert.Equal(2, M.MedicionesDePunto.Count)
        Dim P1 As MedicionDePunto = M.MedicionesDePunto(0)
        ' Point 1 has no Y record, so its Amp_Y stays 0.
        Assert.Equal({1.0F, 2.5F, 30, 0, 1.5F, 90}, {P1.Punto, P1.Amp_X, P1.Fase_X, P1.Amp_Y, P1.Amp_Z, P1.Fase_Z})
        Assert.Equal({0.7F, 180}, {M.MedicionesDePunto(1).Amp_Y, M.MedicionesDePunto(1).Fase_Y})
    End Sub

    <Fact>
    Public Sub UnOdmDañadoAjenoOMasNuevoNoAgregaNada()
        ' Three bad inputs are tried in turn: a changed byte, a newer file, and text that is not a
        ' measurement file. Each one gives its own ResultadoLectura.
        Dim Archivo As String = EscribirOdm({{1, 1, 2.5F, 30}})
        Dim Bytes() As Byte = IO.File.ReadAllBytes(Archivo)
        ' Flipping one bit of byte 60 spoils the file. The read must fail as a whole, adding
        ' nothing to the collection.
        Bytes(60) = CByte(Bytes(60) Xor 1)
        IO.File.WriteAllBytes(Archivo, Bytes)
        Dim Mediciones As New ColeccionDeMedicionesODS
        Assert.Equal(ResultadoLectura.ErrorLectura, Service.CargarMediciones(Archivo, Mediciones))
        Assert.Equal(0, Mediciones.Count)
        ' Built with 201 as EscribirOdm's second argument, the file is reported as newer than the
        ' reader.
        Assert.Equal(ResultadoLectura.ArchivoMasNuevo, Service.CargarMediciones(EscribirOdm({{1, 1, 2.5F, 30}}, 201), Mediciones))
        IO.File.WriteAllText(Archivo, "ARCHIVO ODS")
        Assert.Equal(ResultadoLectura.ErrorArchivo, Service.CargarMediciones(Archivo, Mediciones))

        Using F = AbrirVentana(Anim, Figura)
            ' The same unreadable file is added through the dialog: the message is answered OK,
            ' and Close ends the modal form so AdministrarMediciones returns.
            AlAbrirse(Of FormMediciones)(Sub(D)
                                             ResponderArchivo(Archivo)
                                             ResponderMensaje(DialogResult.OK)
                                             Pulsar(D, "B_Agregar")
                                             D.Close()
                                         End Sub)
            Anim.AdministrarMediciones()
            Assert.Equal("El archivo seleccionado no corresponde a MAINTraq ODS", UltimoMensaje)
            ' Nothing reaches the figure's own collection.
            Assert.Equal(0, Figura.MedicionesODS.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AdministrarMedicionesAgregaRenombraYElimina()
        ' The run is added through the dialog, and its row is selected and edited twice through
        ' the properties dialog. Each properties handler is queued just before the B_Propiedades
        ' press that opens it.
        Dim Archivo As String = EscribirOdm({{1, 1, 2.5F, 30}})
        Using F = AbrirVentana(Anim, Figura)
            Dim Cambio As String = Nothing, CPM As String = Nothing
            AlAbrirse(Of FormMediciones)(Sub(D)
                                             ResponderArchivo(Archivo)
                                             Pulsar(D, "B_Agregar")
                                             Dim LV As ListView = Control(Of ListView)(D, "LV_Mediciones")
                                             Dim Fila As Rectangle = LV.Items(0).Bounds
                                             ' A MouseDown 5 right and 3 down from the row's
                                             ' corner lands inside the first row and selects it.
                                             Raton(LV, "MouseDown", Fila.X + 5, Fila.Y + 3)
                                             ' Cancelar changes nothing; Aceptar writes the name back.
                                             AlAbrirse(Of FormPropMedicion)(Sub(P)
                                                                                Control(Of TextBox)(P, "TB_Nombre").Text = "Otro"
                                                                                Pulsar(P, "B_Cancelar")
                                                                            End Sub)
                                             Pulsar(D, "B_Propiedades")
                                             AlAbrirse(Of FormPropMedicion)(Sub(P)
                                                                                CPM = Control(Of TextBox)(P, "TB_CPM").Text
                                                                                Control(Of TextBox)(P, "TB_Nombre").Text = "Lado acople"
                                                                                Control(Of TextBox)(P, "TB_Comentarios").Text = "Después del cambio de rodamiento"
                                                                                Pulsar(P, "B_Aceptar")
                                                                            End Sub)
                                             Pulsar(D, "B_Propiedades")
                                             ' Read after Aceptar, the row text shows that the
                                             ' list is refreshed while the dialog is still open.
                                             Cambio = LV.Items(0).Text
                                             Pulsar(D, "B_Cerrar")
                                         End Sub)
            Anim.AdministrarMediciones()
            Assert.Equal("Lado acople", Cambio)
            Assert.Equal("1780", CPM)
            Assert.Equal("Después del cambio de rodamiento", Figura.MedicionesODS(0).Comentarios)
            ' The combo on the main form follows the rename.
            Assert.Equal("Lado acople", Control(Of ComboBox)(F, "CB_Mediciones").Text)

            ' Deleting the run the panel shows leaves the panel on the one that remains.
            Dim Otra As New MedicionODS With {.Nombre = "Lado libre", .Fecha = New Date(2024, 5, 18), .CPM = 1790}
            ' This run is added straight to the collection rather than through the dialog.
            Figura.MedicionesODS.Add(Otra)
            AlAbrirse(Of FormMediciones)(Sub(D)
                                             Dim LV As ListView = Control(Of ListView)(D, "LV_Mediciones")
                                             ' The row is found by its text, so the test does not
                                             ' depend on the list's order.
                                             Dim Fila As Rectangle = LV.Items.Cast(Of ListViewItem).First(Function(I) I.Text = "Lado acople").Bounds
                                             Raton(LV, "MouseDown", Fila.X + 5, Fila.Y + 3)
                                             ' Yes confirms the deletion that B_Eliminar asks
                                             ' about.
                                             ResponderMensaje(DialogResult.Yes)
                                             Pulsar(D, "B_Eliminar")
                                             Pulsar(D, "B_Cerrar")
                                         End Sub)
            Anim.AdministrarMediciones()
            Assert.Equal(1, Figura.MedicionesODS.Count)
            ' Assert.Same shows that the remaining object itself becomes MedicionSeleccionada, and
            ' its CPM of 1790 feeds the label.
            Assert.Same(Otra, Figura.MedicionSeleccionada)
            Assert.Equal("Lado libre", Control(Of ComboBox)(F, "CB_Mediciones").Text)
            Assert.Equal("1790 CPM", Control(Of Label)(F, "L_CPM").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LaFichaMuestraLaMedicionEnLaUnidadElegida()
        ' Point 1 measures along +X, so its row reads "1   +X"; the amplitude of 2 mils is shown
        ' in whichever unit is chosen.
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            PuntoPantalla(Figura, 1).Punto.SetSentidoX(True, 1)
            Dim M As New MedicionODS With {.Nombre = "Ensayo", .Fecha = New Date(2024, 5, 17, 10, 30, 0), .CPM = 1780}
            M.MedicionesDePunto.Add(New MedicionDePunto With {.Punto = 1, .Amp_X = 2, .Fase_X = 45})
            Figura.MedicionesODS.Add(M)
            Assert.Equal("1780 CPM", Control(Of Label)(F, "L_CPM").Text)
            Dim Fila As ListViewItem = Control(Of ListView)(F, "LV_Mediciones").Items(0)
            Assert.Equal({"1   +X", "2.0", "45"}, {Fila.Text, Fila.SubItems(1).Text.Trim, Fila.SubItems(2).Text.Trim})
            Try
                Unidad(EnumUnidadMedicion.µm)
                ' 2 mils × 25.4 µm per mil = 50.8, shown with two decimals.
                Assert.Equal("50.80", Fila.SubItems(1).Text.Trim)
                Assert.Equal("Amp [µm]", Control(Of ListView)(F, "LV_Mediciones").Columns(1).Text)
                ' The column header and the stored Amplitud setting follow the unit as well.
                Assert.Equal("µm", GetSetting("MAINTraqODS", "Unidades", "Amplitud"))
            Finally
                ' Restores mils in the Finally, because the choice is stored and would otherwise
                ' carry over to other tests.
                Unidad(EnumUnidadMedicion.mils)
            End Try
            ' The same ListViewItem is checked after each change, so changing the unit must
            ' rewrite the existing row rather than replace it.
            Assert.Equal("2.0", Fila.SubItems(1).Text.Trim)
        End Using
    End Sub

    ''' <summary>
    ''' Queues the answer first, then calls ConfigurarUnidades, which opens the modal unit dialog
    ''' for Anim.
    ''' </summary>
    Private Sub Unidad(ByVal U As EnumUnidadMedicion)
        AlAbrirse(Of FormConfigUnidades)(Sub(D)
                                             D.Unidad = U
                                             Pulsar(D, "B_Aceptar")
                                         End Sub)
        Anim.ConfigurarUnidades()
    End Sub

    ''' <summary>
    ''' Sentido * Amp * ZoomDinamico * Sin(T0 - Fase), projected without the camera.
    ''' </summary>
    <Fact>
    Public Sub ElDesplazamientoSigueAmplitudFaseYSentido()
        Dim Vista As New ConfigVista
        Vista.ZoomDinamicoX = 10
        Vista.ZoomDinamicoY = 10
        Dim P As New Punto With {.X = 500, .Y = 500}
        P.SetSentidoX(True, -1)
        Dim PP As New ClsPuntoPantalla(P, Vista)
        PP.Medicion = New MedicionDePunto With {.Amp_X = 2, .Fase_X = 30, .Amp_Y = 3}
        ' At T0 = 0, Sin(0 − 30°) = −0.5, so −1 × 2 × 10 × −0.5 = 10 on X. Amp_Y is 3, but the
        ' point has no Y direction set, so Y adds nothing.
        Assert.Equal(Transforma.Proyectar(10, 0, 0, Vista), PP.DeltaDinamico(0))
        ' At T0 = 90, Sin(60°) ≈ 0.866 gives −1 × 2 × 10 × 0.866 ≈ −17.32, written below as −20
        ' Sin(π/3) and compared to three decimals.
        Dim En90 As PointF = PP.DeltaDinamico(90)
        Dim Esperado As PointF = Transforma.Proyectar(CSng(-20 * Math.Sin(Math.PI / 3)), 0, 0, Vista)
        Assert.Equal(Esperado.X, En90.X, 3)
        Assert.Equal(Esperado.Y, En90.Y, 3)
        PP.Medicion = Nothing
        ' With no measurement, the offset is zero.
        Assert.Equal(New PointF(0, 0), PP.DeltaDinamico(90))
    End Sub

    <Fact>
    Public Sub AnimarPausarAvanzarYDetener()
        ' Point 7 moves along Y with amplitude 1. The tick handler is called directly instead of
        ' waiting for the timer, so each step is fixed.
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            For Each P As Punto In Figura.Puntos
                P.SetSentidoY(True, 1)
            Next
            Dim M As New MedicionODS With {.Nombre = "Ensayo"}
            M.MedicionesDePunto.Add(New MedicionDePunto With {.Punto = 7, .Amp_Y = 1, .Fase_Y = 0})
            Figura.MedicionesODS.Add(M)
            Figura.Autoescalar(False)

            Campo(Of MenuItem)(F, "MI_Animar").PerformClick()
            Assert.True(Anim.Animando)
            Dim T As Timer = Campo(Of Timer)(Anim, "T_Animacion")
            Assert.True(T.Enabled)
            Campo(Of MenuItem)(F, "MI_VelRapida").PerformClick()
            Llamar(Anim, "T_Animacion_Tick", T, EventArgs.Empty)
            ' One tick after choosing the fast speed leaves T00 at 31.
            Assert.Equal(31, Campo(Of Integer)(Anim, "T00"))
            Dim En31 As Byte() = Pixeles(Anim)

            Campo(Of MenuItem)(F, "MI_Pausar").PerformClick()
            Assert.True(Anim.Pausado)
            ' While paused, the Right key and the toolbar button together take T00 from 31 to 33.
            Tecla(Anim, Keys.Right)
            PulsarBoton(F, "TBB_AvanzarAnimacion")
            Assert.Equal(33, Campo(Of Integer)(Anim, "T00"))
            ' The moving link of point 7 is drawn elsewhere at another phase.
            Assert.NotEqual(En31, Pixeles(Anim))

            Campo(Of MenuItem)(F, "MI_Animar").PerformClick()
            Assert.False(Anim.Animando)
            ' Clicking MI_Animar again stops the animation and puts T00 back to 0.
            Assert.Equal(0, Campo(Of Integer)(Anim, "T00"))
        End Using
    End Sub

    ''' <summary>
    ''' Saves the rendered canvas as BMP bytes, so two drawings can be compared pixel for pixel by
    ''' array equality.
    ''' </summary>
    Private Function Pixeles(ByVal Anim As Animador3D) As Byte()
        Using B As Bitmap = Dibujo(Anim), MS As New IO.MemoryStream
            B.Save(MS, Imaging.ImageFormat.Bmp)
            Return MS.ToArray
        End Using
    End Function

    ''' <summary>
    ''' On each axis: linked neighbours on one side only point the measurement away from them,
    ''' on both sides switch it off, none gives +1.
    ''' </summary>
    <Fact>
    Public Sub ElAsistenteDeSentidosSigueALosVecinosAlineados()
        ' After the wizard, point 1 gets −1 and point 7 gets +1 on every axis, and all three
        ' measurements of point 1 are on.
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Dim P1 As Punto = PuntoPantalla(Figura, 1).Punto, P7 As Punto = PuntoPantalla(Figura, 7).Punto
            AlAbrirse(Of FormAsistenteSentidos)(Sub(D) Pulsar(D, "B_Aceptar"))
            Campo(Of MenuItem)(F, "MI_CrearSentidos").PerformClick()
            Assert.Equal({-1.0F, -1, -1}, {P1.SentidoX, P1.SentidoY, P1.SentidoZ})
            Assert.Equal({1.0F, 1, 1}, {P7.SentidoX, P7.SentidoY, P7.SentidoZ})
            Assert.True(P1.HayMedX And P1.HayMedY And P1.HayMedZ)

            ' Medio sits at X = 100 and is linked to points 1 and 2. Its X measurement being off
            ' needs those two points to lie on opposite sides of it along X.
            Dim Medio As New Punto With {.Id = 20, .Numero = 20, .X = 100}
            Figura.Puntos.Add(Medio)
            Figura.Vinculos.Add(New Vinculo(Medio, P1))
            Figura.Vinculos.Add(New Vinculo(Medio, PuntoPantalla(Figura, 2).Punto))
            AlAbrirse(Of FormAsistenteSentidos)(Sub(D) Pulsar(D, "B_Aceptar"))
            Anim.AbrirAsistenteSentidos()
            Assert.False(Medio.HayMedX)

            ' X, Y and Z keys turn the selected point's direction: -1 goes off, off goes to +1.
            Figura.PuntosSeleccionados.Add(PuntoPantalla(Figura, 1))
            Figura.PuntoSeleccionado = PuntoPantalla(Figura, 1)
            ' Point 1 starts from the −1 the wizard gave it, so the first X switches it off and
            ' the second gives +1.
            Tecla(Anim, Keys.S)
            Tecla(Anim, Keys.X)
            Assert.False(P1.HayMedX)
            Tecla(Anim, Keys.X)
            Assert.Equal(1.0F, P1.SentidoX)
        End Using
    End Sub

End Class
