Imports Dalnolix

''' <summary>
''' Generar video: FormGenerandoVideo asks for the frames and writes them with the AVI library.
''' </summary>
Public Class VideoTests

    <Fact>
    Public Sub ElAviTieneLosCuadrosLaFrecuenciaYElTamañoPedidos()
        Dim Ruta As String = ArchivoTemporal(".avi")
        ' Six 64 by 48 frames at 25 per second; each value reappears in a header field checked
        ' below.
        Dim Form As New FormGenerandoVideo With {.FileName = Ruta, .TamañoCuadro = New Size(64, 48), .FrameRate = 25, .CantidadCuadros = 6}
        ' Each frame is a plain colour with a black square in its top left corner.
        AddHandler Form.ON_DibujarCuadro, Sub(ByRef Imagen As Bitmap, Indice As Integer)
                                              Using G As Graphics = Graphics.FromImage(Imagen)
                                                  ' Frame i gets red 40 * i, so frame 5 has red 200,
                                                  ' the most a byte can hold in this range.
                                                  G.Clear(Color.FromArgb(40 * Indice, 100, 200))
                                                  G.FillRectangle(Brushes.Black, 0, 0, 8, 8)
                                              End Using
                                          End Sub
        Form.ShowDialog()

        Dim Avi() As Byte = IO.File.ReadAllBytes(Ruta)
        Assert.Equal("RIFF", Texto(Avi, 0))
        ' The RIFF size field counts everything after its own 8 bytes of id and size.
        Assert.Equal(Avi.Length - 8, BitConverter.ToInt32(Avi, 4))
        ' Adding 8 skips the chunk id and size; offset 0 of the main AVI header holds microseconds
        ' per frame, 1000000 / 25 = 40000, and offset 16 holds the frame count.
        Dim Avih As Integer = Buscar(Avi, "avih") + 8
        Assert.Equal({40000, 6}, {BitConverter.ToInt32(Avi, Avih), BitConverter.ToInt32(Avi, Avih + 16)})
        ' Offsets 32 and 36 hold the frame width and height.
        Assert.Equal({64, 48}, {BitConverter.ToInt32(Avi, Avih + 32), BitConverter.ToInt32(Avi, Avih + 36)})
        Dim Strh As Integer = Buscar(Avi, "strh") + 8
        Assert.Equal("vids", Texto(Avi, Strh))
        ' In the stream header, offset 20 is the scale, 24 the rate and 32 the length, so 25 / 1
        ' gives 25 frames per second over 6 frames.
        Assert.Equal({1, 25, 6}, {BitConverter.ToInt32(Avi, Strh + 20), BitConverter.ToInt32(Avi, Strh + 24), BitConverter.ToInt32(Avi, Strh + 32)})
        Dim Strf As Integer = Buscar(Avi, "strf") + 8
        ' The stream format is a bitmap info header with width at 4, height at 8 and bits per
        ' pixel at 14, 24 for uncompressed pixels.
        Assert.Equal({64, 48}, {BitConverter.ToInt32(Avi, Strf + 4), BitConverter.ToInt32(Avi, Strf + 8)})
        Assert.Equal(24, BitConverter.ToInt16(Avi, Strf + 14))
        ' Each idx1 entry takes 16 bytes, one per frame, so the chunk size is 6 * 16 = 96.
        Assert.Equal(6 * 16, BitConverter.ToInt32(Avi, Buscar(Avi, "idx1") + 4))

        ' Bottom-up rows of blue, green, red: the last row is the top of the picture.
        Dim Cuadro As Integer = Buscar(Avi, "00db")
        For i As Integer = 0 To 5
            ' Rows of 64 * 3 = 192 bytes need no padding to a multiple of 4, so each frame chunk
            ' holds exactly 192 * 48 = 9216 bytes.
            Assert.Equal(64 * 3 * 48, BitConverter.ToInt32(Avi, Cuadro + 4))
            Dim Datos As Integer = Cuadro + 8
            ' The first stored pixel is the bottom left one, outside the black square, so it
            ' carries the frame's plain colour.
            Assert.Equal({200, 100, 40 * i}, {CInt(Avi(Datos)), CInt(Avi(Datos + 1)), CInt(Avi(Datos + 2))})
            ' 47 * 192 is where the last stored row starts, the top of the picture, and its first
            ' pixel lies in the black square.
            Assert.Equal({0, 0, 0}, {CInt(Avi(Datos + 47 * 192)), CInt(Avi(Datos + 47 * 192 + 1)), CInt(Avi(Datos + 47 * 192 + 2))})
            ' The next frame chunk is expected right after this one's data.
            Cuadro = Datos + 64 * 3 * 48
        Next
        IO.File.Delete(Ruta)
    End Sub

    <Fact>
    Public Sub GenerarVideoDejaLaVistaComoEstaba()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' A red photo, hidden in the window (Ver > Imagen de Fondo), shown only in the upper
            ' side view.
            Dim Foto As New Bitmap(64, 48)
            Graphics.FromImage(Foto).Clear(Color.Red)
            Figura.Imagen = Foto
            Campo(Of MenuItem)(F, "MI_VerImagen").PerformClick()
            Figura.Vista.SetEjes(100, 30)
            ' The clone keeps the view from before the video so it can be compared afterwards.
            Dim Antes As ConfigVista = Figura.Vista.Clone
            Dim Ruta As String = ArchivoTemporal(".avi")
            AlAbrirse(Of FormConfigVideo)(Sub(D)
                                              Control(Of CheckBox)(D, "CB_Superior").Checked = True
                                              Control(Of RadioButton)(D, "RB_Sup_Img").Checked = True
                                              Pulsar(D, "B_Aceptar")
                                          End Sub)
            ResponderArchivo(Ruta)
            Campo(Of MenuItem)(F, "MI_GenerarVideo").PerformClick()
            Dim Avi() As Byte = IO.File.ReadAllBytes(Ruta)
            IO.File.Delete(Ruta)
            Dim Avih As Integer = Buscar(Avi, "avih") + 8
            Assert.Equal({72, 640, 480}, {BitConverter.ToInt32(Avi, Avih + 16), BitConverter.ToInt32(Avi, Avih + 32), BitConverter.ToInt32(Avi, Avih + 36)})
            ' The second frame's central view, 395 pixels wide, keeps the photo hidden.
            Dim Cuadro As Integer = Buscar(Avi, "00db") + 16 + 640 * 480 * 3
            ' Only the left 395 columns of each row are checked; bytes 3i + 2 and 3i + 1 are red
            ' and green, and red above green by more than 60 counts as the photo.
            Assert.DoesNotContain(Enumerable.Range(0, 640 * 480).Where(Function(i) i Mod 640 < 395), Function(i) Avi(Cuadro + 3 * i + 2) > Avi(Cuadro + 3 * i + 1) + 60)
            Dim V As ConfigVista = Figura.Vista
            ' Angles, static and dynamic zoom and width must match the clone, so generating the
            ' video restored the view.
            Assert.Equal({Antes.AnguloTita, Antes.AnguloPhi, Antes.ZoomX, Antes.ZoomDinamicoX, Antes.Tamaño.Width}, {V.AnguloTita, V.AnguloPhi, V.ZoomX, V.ZoomDinamicoX, V.Tamaño.Width})

            ' The next video, with only the lower side view, scales it by its own fit.
            AlAbrirse(Of FormConfigVideo)(Sub(D)
                                              Control(Of CheckBox)(D, "CB_Superior").Checked = False
                                              Control(Of CheckBox)(D, "CB_Inferior").Checked = True
                                              Control(Of RadioButton)(D, "RB_Inf_YX").Checked = True
                                              Pulsar(D, "B_Aceptar")
                                          End Sub)
            ResponderArchivo(Ruta)
            Campo(Of MenuItem)(F, "MI_GenerarVideo").PerformClick()
            IO.File.Delete(Ruta)
            ' Both scales are read back after the second video, and the lateral one must be 0.8
            ' times the lower one.
            Assert.Equal(Campo(Of Single)(Anim, "Esc_Inf") * 0.8F, Campo(Of Single)(Anim, "Esc_Lateral"))
        End Using
    End Sub

    <Fact>
    Public Sub CancelarMientrasSeGeneraBorraElArchivo()
        Dim Ruta As String = ArchivoTemporal(".avi")
        ' A thousand frames of at least 10 milliseconds each take 10 seconds or more, leaving time
        ' for the cancel to arrive mid-generation.
        Dim Form As New FormGenerandoVideo With {.FileName = Ruta, .TamañoCuadro = New Size(64, 48), .CantidadCuadros = 1000}
        Dim Cuadros As Integer = 0
        AddHandler Form.ON_DibujarCuadro, Sub(ByRef Imagen As Bitmap, Indice As Integer)
                                              Cuadros = Indice + 1
                                              Dim Dibujando As Stopwatch = Stopwatch.StartNew
                                              While Dibujando.ElapsedMilliseconds < 10
                                              End While
                                          End Sub
        AlAbrirse(Of FormGenerandoVideo)(Sub(D) Pulsar(D, "B_Cancelar"))
        Form.ShowDialog()
        Dim Espera As Stopwatch = Stopwatch.StartNew
        ' The file may be removed only after ShowDialog returns, so the test polls every 50
        ' milliseconds for up to 5 seconds.
        While IO.File.Exists(Ruta) AndAlso Espera.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(50)
        End While
        ' A count between 1 and 999 shows drawing started and stopped before the last frame.
        Assert.InRange(Cuadros, 1, 999)
        Assert.False(IO.File.Exists(Ruta))
    End Sub

    Private Function Texto(ByVal Datos() As Byte, ByVal Inicio As Integer) As String
        ' Chunk and list ids in RIFF are 4 ASCII bytes.
        Return Text.Encoding.ASCII.GetString(Datos, Inicio, 4)
    End Function

    Private Function Buscar(ByVal Datos() As Byte, ByVal Id As String) As Integer
        ' Returns the first offset whose 4 bytes spell Id, or -1; the bound Length - 4 keeps the
        ' last read inside the array.
        For i As Integer = 0 To Datos.Length - 4
            If Texto(Datos, i) = Id Then Return i
        Next
        Return -1
    End Function

End Class
