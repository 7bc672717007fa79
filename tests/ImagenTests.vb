Imports Dalnolix
Imports Dalnolix.MAINTraqODS
Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' The background photo, its transparency and the axes-orientation wizard.
''' </summary>
Public Class ImagenTests

    ''' <summary>
    ''' Set through AbrirVentana in each test that opens a window; CentroDelDibujo reads Anim, so it
    ''' only gives a meaningful result after that call in the same test.
    ''' </summary>
    Private Anim As Animador3D
    Private Figura As FiguraODSPresentacion

    ''' <summary>
    ''' Writes a solid red PNG of the given size to a temporary file and returns its path. Red has G
    ''' and B at 0, so the transparency checks can read the blend over white from the G channel
    ''' alone, and the file round trip can test R.
    ''' </summary>
    Private Function Foto(ByVal Ancho As Integer, ByVal Alto As Integer) As String
        Dim Ruta As String = ArchivoTemporal(".png")
        Using B As New Bitmap(Ancho, Alto), G As Graphics = Graphics.FromImage(B)
            G.Clear(Color.Red)
            B.Save(Ruta, Imaging.ImageFormat.Png)
        End Using
        Return Ruta
    End Function

    ''' <summary>
    ''' Inserts the photo through Dibujo > Insertar Imagen de Fondo; Asistente answers the wizard.
    ''' </summary>
    Private Sub InsertarFoto(ByVal F As Form, ByVal Ruta As String, ByVal Asistente As Action(Of FormAsistenteOrientacionEjes))
        ' Both answers are queued before the click because the click opens the file dialog and
        ' then the modal wizard, and each blocks until it is answered.
        ResponderArchivo(Ruta)
        AlAbrirse(Asistente)
        Campo(Of MenuItem)(F, "MI_InsertarImagen").PerformClick()
    End Sub

    <Fact>
    Public Sub ElAsistenteRecuperaLosAngulosDeDosFlechas()
        ' SetEjes(120, 200) gives the screen directions of the axes for tita 120 and phi 200, and
        ' the wizard must recover those angles from arrows drawn along them. The B_DibujarY arrow
        ' is drawn along VectorZ.
        Dim Ejes As New ConfigVista
        Ejes.SetEjes(120, 200)
        Using F = AbrirVentana(Anim, Figura)
            InsertarFoto(F, Foto(800, 600), Sub(D)
                                                 Dim PB As Control = Control(Of GraficadorBase)(D, "PB")
                                                 Pulsar(D, "B_DibujarX")
                                                 Flecha(PB, Ejes.VectorX)
                                                 Pulsar(D, "B_DibujarY")
                                                 Flecha(PB, Ejes.VectorZ)
                                                 Pulsar(D, "B_Aceptar")
                                             End Sub)
            ' The ±3 band absorbs the rounding of arrow ends to whole pixels; on a 150 pixel
            ' arrow, half a pixel moves the angle by about 0.2 degrees.
            Assert.InRange(Figura.Vista.AnguloTita, 117, 123)
            Assert.InRange(Figura.Vista.AnguloPhi, 197, 203)
            ' The photo keeps the phi it was aligned with, equal to the view's.
            Assert.Equal(Figura.Vista.AnguloPhi, Figura.ImagenPhi)

            ' Cancelar leaves the view as it was.
            AlAbrirse(Of FormAsistenteOrientacionEjes)(Sub(D)
                                                           Pulsar(D, "B_PlanoZX")
                                                           Pulsar(D, "B_Cancelar")
                                                       End Sub)
            ' The menu reopens the wizard on the photo already loaded, so no file answer is queued
            ' this time.
            Campo(Of MenuItem)(F, "MI_AsistenteOrientacion").PerformClick()
            Assert.InRange(Figura.Vista.AnguloTita, 117, 123)
        End Using
    End Sub

    ''' <summary>
    ''' Draws an arrow on the photo along a screen direction given Y up.
    ''' </summary>
    Private Sub Flecha(ByVal PB As Control, ByVal Direccion As PointF)
        ' The direction is scaled to a 150 pixel arrow from the centre of the picture, and Y is
        ' subtracted because screen rows grow downward. Example: (3, 4) has Largo 5, so on a 400 x
        ' 300 box the drag goes from (200, 150) to (290, 30). A zero vector would divide by zero
        ' and make CInt fail.
        Dim Largo As Double = Math.Sqrt(Direccion.X ^ 2 + Direccion.Y ^ 2)
        Dim X0 As Integer = PB.Width \ 2, Y0 As Integer = PB.Height \ 2
        Arrastrar(PB, X0, Y0, CInt(X0 + 150 * Direccion.X / Largo), CInt(Y0 - 150 * Direccion.Y / Largo))
    End Sub

    <Fact>
    Public Sub LaFotoSeAjustaSeAtenuaYSeQuita()
        Using F = AbrirVentana(Anim, Figura)
            ' A text file given a .png name makes reading fail; the queued OK closes the message,
            ' and no photo is set.
            Dim NoEsFoto As String = ArchivoTemporal(".png")
            IO.File.WriteAllText(NoEsFoto, "no es una imagen")
            ResponderArchivo(NoEsFoto)
            ResponderMensaje(DialogResult.OK)
            Campo(Of MenuItem)(F, "MI_InsertarImagen").PerformClick()
            Assert.Contains("no puede leer este archivo", UltimoMensaje)
            Assert.Null(Figura.Imagen)

            ' A photo larger than 1920 x 1080 is shrunk to fit, keeping its shape.
            InsertarFoto(F, Foto(2400, 1200), Sub(D) Pulsar(D, "B_Cancelar"))
            ' The scale is the smaller of 1920/2400 = 0.8 and 1080/1200 = 0.9, so 2400 x 1200
            ' becomes 1920 x 960. Cancelling the wizard still keeps the photo.
            Assert.Equal(New Size(1920, 960), Figura.Imagen.Size)

            Dim Tonos As New List(Of Integer)
            ' The four items run in order of falling opacity, and each sample is the G channel at
            ' the canvas centre after that item is applied.
            For Each Item As String In {"MI_Trans_Ninguna", "MI_Trans_Suave", "MI_Trans_Normal", "MI_Trans_Fuerte"}
                Campo(Of MenuItem)(F, Item).PerformClick()
                Tonos.Add(CentroDelDibujo().G)
            Next
            ' Red at opacity 1, 0.75, 0.5 and 0.25 over white; the photo is kept as JPEG, so near.
            Dim Esperados() As Integer = {0, 64, 128, 191}
            ' Over white, G is 255 times one minus the opacity: 0, 63.75, 127.5 and 191.25, which
            ' round to 0, 64, 128 and 191.
            For i As Integer = 0 To 3
                Assert.InRange(Tonos(i), Esperados(i) - 4, Esperados(i) + 4)
            Next

            ' MI_VerImagen toggles. When the photo is hidden the centre is plain white, and a
            ' second click shows it again.
            Campo(Of MenuItem)(F, "MI_VerImagen").PerformClick()
            Assert.Equal(Color.White.ToArgb, CentroDelDibujo.ToArgb)
            Campo(Of MenuItem)(F, "MI_VerImagen").PerformClick()
            Assert.True(Anim.ImagenFondoVisible)
            Campo(Of MenuItem)(F, "MI_EliminarImagen").PerformClick()
            Assert.Null(Figura.Imagen)
        End Using
    End Sub

    ''' <summary>
    ''' Renders the canvas and reads the pixel at the control's centre; a Color is a value, so it
    ''' stays valid after the bitmap is disposed.
    ''' </summary>
    Private Function CentroDelDibujo() As Color
        Using B As Bitmap = Dibujo(Anim)
            Return B.GetPixel(Anim.Width \ 2, Anim.Height \ 2)
        End Using
    End Function

    <Fact>
    Public Sub RotarConLaFotoAvisaUnaVezYLaOculta()
        ' The R key and a drag rotate the view while a photo is shown. The test checks that the
        ' warning appears only once, that the photo is hidden, and that ticking CB_NoMostrarMas
        ' stores the Rotacion setting.
        Using F = AbrirVentana(Anim, Figura)
            InsertarFoto(F, Foto(400, 300), Sub(D) Pulsar(D, "B_Aceptar"))
            Assert.True(Figura.Vista.HayImagenFondoVisible)
            Dim Avisos As Integer = 0
            AlAbrirse(Of FormCartelAviso)(Sub(D)
                                              Avisos += 1
                                              Control(Of CheckBox)(D, "CB_NoMostrarMas").Checked = True
                                              Pulsar(D, "B_Aceptar")
                                          End Sub)
            Try
                Tecla(Anim, Keys.R)
                Arrastrar(Anim, 100, 300, 160, 340)
                ' The whole rotation drag brings up one warning, not one per mouse move.
                Assert.Equal(1, Avisos)
                Assert.False(Figura.Vista.HayImagenFondoVisible)
                Assert.Equal("True", GetSetting("MAINTraqODS", "Mensajes", "Rotacion"))

                Campo(Of MenuItem)(F, "MI_VerImagen").PerformClick()
                ' No warning should open this time, so the Timer returned for this handler is
                ' stopped afterwards; otherwise it would keep waiting and could answer a dialog
                ' from a later step.
                Dim Reloj As Timer = AlAbrirse(Of FormCartelAviso)(Sub(D)
                                                                       Avisos += 1
                                                                       Pulsar(D, "B_Aceptar")
                                                                   End Sub)
                Arrastrar(Anim, 100, 300, 160, 340)
                Reloj.Stop()
                ' Avisos stays at 1, which shows that the stored setting silenced the warning; the
                ' photo is still hidden by the rotation.
                Assert.Equal(1, Avisos)
                Assert.False(Anim.ImagenFondoVisible)
            Finally
                ' Removes the stored choice so later runs see the warning again.
                DeleteSetting("MAINTraqODS", "Mensajes", "Rotacion")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LaFotoYSusAngulosVuelvenDelArchivo()
        ' A local FiguraODS hides the field of the same name. Saving and reading the .ods must
        ' keep the photo's size, its red centre (R above 200 leaves room for lossy storage) and
        ' both angles.
        Dim Figura As New FiguraODS With {.ImagenTita = 120, .ImagenPhi = 200}
        Figura.Imagen = Image.FromFile(Foto(64, 48))
        Dim Ruta As String = ArchivoTemporal(".ods")
        Assert.True(Service.GuardarFigura(Figura, Ruta))
        Dim Leida As New FiguraODS
        Assert.Equal(ResultadoLectura.Ok, Service.GetFigure(Ruta, Leida))
        Assert.Equal(New Size(64, 48), Leida.Imagen.Size)
        Assert.True(CType(Leida.Imagen, Bitmap).GetPixel(32, 24).R > 200)
        Assert.Equal({120.0F, 200}, {Leida.ImagenTita, Leida.ImagenPhi})
    End Sub

End Class
