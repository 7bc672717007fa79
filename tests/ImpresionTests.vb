Imports Dalnolix
Imports Dalnolix.ImpresiondeDocumentos

''' <summary>
''' Printing with the report header, the clipboard, the preferences and the help dialogs.
''' </summary>
Public Class ImpresionTests

    ''' <summary>
    ''' As in the other test classes, these are set by AbrirVentana in the tests that open a window.
    ''' </summary>
    Private Anim As Animador3D
    Private Figura As FiguraODSPresentacion

    ''' <summary>
    ''' Builds a region of the given number of identical lines joined by CRLF; Texto(1) has no line
    ''' break at all.
    ''' </summary>
    Private Function Texto(ByVal Lineas As Integer) As RegionTexto
        Return New RegionTexto With {.Texto = String.Join(vbCrLf, Enumerable.Repeat("Línea de prueba", Lineas))}
    End Function

    <Fact>
    Public Sub ElDocumentoPasaDePaginaLoQueNoEntraYNumeraElPie()
        ' Four text regions and a forced page break are laid out on 600 x 900 margins. Each page
        ' is printed into the same bitmap, and the footer is read after each one.
        Dim Doc As New Documento
        Doc.Encabezado = EncabezadoService.GetEncabezadoDalnolix
        Dim Titulo As New RegionTexto With {.Texto = "FIGURA", .Centrar = True}
        Dim Larga1 As RegionTexto = Texto(30), Larga2 As RegionTexto = Texto(30), Ultima As RegionTexto = Texto(1)
        For Each R As I_Region In {Titulo, Larga1, Larga2, New RegionSaltoDePagina, Ultima}
            Doc.Regiones.Add(R)
        Next
        Dim Pies As New List(Of String)
        Using B As New Bitmap(850, 1100), G As Graphics = Graphics.FromImage(B)
            Dim Margenes As New Rectangle(100, 60, 600, 900)
            ' ImprimirProximaPagina prints one page and returns whether more remain, so the loop
            ' runs once per page; clearing the bitmap each time stands for a blank sheet.
            Do
                G.Clear(Color.White)
                Dim Mas As Boolean = Doc.ImprimirProximaPagina(G, Margenes)
                ' Page 1 already reads "de 3", so the page total is known before the first page is
                ' printed.
                Pies.Add(Doc.Pie.TextoDerecho)
                If Not Mas Then Exit Do
            Loop
            ' The second long text does not fit under the first, so it opens page 2 where the first
            ' region of a page goes, 10 below the header.
            Assert.Equal({1, 1, 2, 3}, {Titulo.Pagina, Larga1.Pagina, Larga2.Pagina, Ultima.Pagina})
            ' The same Y on different pages shows that each page starts its first region at the
            ' same place.
            Assert.Equal(Titulo.RegionDeImpresion.Y, Larga2.RegionDeImpresion.Y)
            ' Regions stack with no gap: Larga1 begins exactly where the title ends.
            Assert.Equal(Titulo.RegionDeImpresion.Bottom, Larga1.RegionDeImpresion.Y)
            ' A text region spans the full 600 unit margin width.
            Assert.Equal(600.0F, Larga1.RegionDeImpresion.Width)
            Assert.Equal(Doc.Encabezado.RegionDeImpresion.Bottom + 10, Titulo.RegionDeImpresion.Y)
            Assert.Equal({"Página 1 de 3", "Página 2 de 3", "Página 3 de 3"}, Pies)
            ' The footer is the last 30 units inside the margins: 60 + 900 = 960, so it runs from
            ' 930 to 960 across the same span of 100 to 700.
            Assert.Equal(New RectangleF(100, 930, 600, 30), Doc.Pie.RegionDeImpresion)

            ' Without a header of its own a document prints its plain one.
            Dim Simple As New Documento
            Simple.Regiones.Add(Texto(1))
            ' One line fits on one page, so the first call already returns False.
            Assert.False(Simple.ImprimirProximaPagina(G, Margenes))
        End Using
    End Sub

    <Fact>
    Public Sub ElEncabezadoCreceConElLogoHasta60()
        ' A 100 x 20 logo leaves the header at its text-only height, while a 100 x 90 logo makes
        ' it exactly 65, short of the logo's own 90.
        Using B As New Bitmap(10, 10), G As Graphics = Graphics.FromImage(B)
            Dim Inf As InfEncabezado = EncabezadoService.GetDefault
            Inf.Logo = Nothing
            Dim SinLogo As Integer = Alto(Inf, G)
            Inf.Logo = New Bitmap(100, 20)
            Assert.Equal(SinLogo, Alto(Inf, G))
            Inf.Logo = New Bitmap(100, 90)
            Assert.Equal(65, Alto(Inf, G))
            Assert.True(SinLogo < 65)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the header under a test name and measures the copy read back, so the result also
    ''' covers saving and loading. The Finally removes the .hdr file left in the startup folder,
    ''' even when measuring throws.
    ''' </summary>
    Private Function Alto(ByVal Inf As InfEncabezado, ByVal G As Graphics) As Integer
        EncabezadoService.SetEncabezado(Inf, "PruebaAlto")
        Try
            Return EncabezadoService.GetEncabezado("PruebaAlto", "").GetSize(New Size(600, 100), G).Height
        Finally
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "PruebaAlto.hdr"))
        End Try
    End Function

    <Fact>
    Public Sub ConfigurarEncabezadoGuardaLoQueSeAcepta()
        Dim Archivo As String = IO.Path.Combine(Application.StartupPath, "PruebaInforme.hdr")
        ' There are three passes through the header dialog. MostrarFormConfigurar shows it
        ' modally, so each pass is answered by a handler queued before the call.
        Try
            ' An empty Empresa asks to go on editing: Sí keeps the dialog open, No leaves without
            ' saving.
            Dim SigueAbierto As Boolean = False, Reloj As Timer = Nothing
            ' This handler queues the next one from inside itself, so that one can only answer the
            ' FormInforme still open after Sí; a single space counts as an empty Empresa.
            AlAbrirse(Of FormInforme)(Sub(D)
                                          Control(Of TextBox)(D, "TB_Empresa").Text = " "
                                          ResponderMensaje(DialogResult.Yes)
                                          Pulsar(D, "B_Aceptar")
                                          Reloj = AlAbrirse(Of FormInforme)(Sub(D2)
                                                                                SigueAbierto = True
                                                                                ResponderMensaje(DialogResult.No)
                                                                                Pulsar(D2, "B_Aceptar")
                                                                            End Sub)
                                      End Sub)
            EncabezadoService.MostrarFormConfigurar("PruebaInforme")
            ' Reloj is the inner handler's Timer, assigned inside the outer handler; stopping it
            ' keeps it from answering a later dialog.
            Reloj.Stop()
            Assert.True(SigueAbierto)
            Assert.Contains("Empresa", UltimoMensaje)
            ' No was answered, so nothing was written.
            Assert.False(IO.File.Exists(Archivo))

            AlAbrirse(Of FormInforme)(Sub(D)
                                          Control(Of TextBox)(D, "TB_Empresa").Text = "Talleres del Sur"
                                          Control(Of TextBox)(D, "TB_Linea1").Text = "Ruta 3 km 12"
                                          Pulsar(D, "B_QuitarLogo")
                                          Pulsar(D, "B_Aceptar")
                                      End Sub)
            EncabezadoService.MostrarFormConfigurar("PruebaInforme")
            Dim Leido As InfEncabezado = EncabezadoService.GetEncabezado("PruebaInforme")
            Assert.Equal({"Talleres del Sur", "Ruta 3 km 12"}, {Leido.Empresa, Leido.Linea1})
            ' B_QuitarLogo cleared the logo, and the reloaded file has none.
            Assert.Null(Leido.Logo)

            ' Datos Originales brings the default back, logo included.
            AlAbrirse(Of FormInforme)(Sub(D)
                                          Pulsar(D, "B_Default")
                                          Pulsar(D, "B_Aceptar")
                                      End Sub)
            EncabezadoService.MostrarFormConfigurar("PruebaInforme")
            Leido = EncabezadoService.GetEncabezado("PruebaInforme")
            Assert.Equal(EncabezadoService.GetDefault.Empresa, Leido.Empresa)
            Assert.NotNull(Leido.Logo)
        Finally
            ' File.Delete does nothing when the file is absent, so this cleanup also works when
            ' the test stops before the first save.
            IO.File.Delete(Archivo)
        End Try
    End Sub

    <Fact>
    Public Sub LaFiguraSeImprimeAjustadaASuRegion()
        ' The canvas region comes from the form's GetRegionImpresion. It must keep the canvas
        ' proportions, shrink while animating, and print both the figure and the photo.
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Dim Region As I_Region = CType(Llamar(F, "GetRegionImpresion"), I_Region)
            Using B As New Bitmap(850, 1100), G As Graphics = Graphics.FromImage(B)
                ' The canvas keeps its shape; 80 more units are kept for the measurement lines
                ' while animating.
                Dim Tamaño As Size = Region.GetSize(New Size(600, 900), G)
                ' With precision 1, the two width-to-height ratios are compared after each is
                ' rounded to one decimal.
                Assert.Equal(Anim.Width / Anim.Height, Tamaño.Width / Tamaño.Height, 1)
                ' The animation is stopped again before printing, so the printed layout is the
                ' non-animating one.
                Anim.AnimacionEmpezar()
                Assert.True(Region.GetSize(New Size(600, 600), G).Height <= 490)
                Anim.AnimacionDetener()

                Dim Doc As New Documento With {.Encabezado = EncabezadoService.GetEncabezadoDalnolix}
                Doc.Regiones.Add(Region)
                G.Clear(Color.White)
                Assert.False(Doc.ImprimirProximaPagina(G, New Rectangle(100, 60, 600, 900)))
                ' Counts strongly blue pixels inside the rectangle the region reports after
                ' printing. More than 100 shows that the figure was drawn there, not elsewhere on
                ' the sheet.
                Dim R As Rectangle = Rectangle.Round(Region.RegionDeImpresion)
                Dim Azules As Integer = 0
                For X As Integer = R.Left To R.Right - 1
                    For Y As Integer = R.Top To R.Bottom - 1
                        If B.GetPixel(X, Y).B > 200 AndAlso B.GetPixel(X, Y).R < 100 Then Azules += 1
                    Next
                Next
                Assert.True(Azules > 100)
                ' A single region on one page gives the footer "Página 1 de 1".
                Assert.Equal("Página 1 de 1", Doc.Pie.TextoDerecho)
            End Using

            ' The photo prints from its blended copy, the second time as the first.
            Dim Foto As New Bitmap(64, 48, Imaging.PixelFormat.Format24bppRgb)
            Graphics.FromImage(Foto).Clear(Color.Red)
            Figura.Imagen = Foto
            ' MI_Trans_Normal is half opacity: red over white gives G and B of 255 × 0.5 = 127.5,
            ' read as 128, with R staying 255.
            Campo(Of MenuItem)(F, "MI_Trans_Normal").PerformClick()
            Dim Copias As New List(Of Color)
            For i As Integer = 1 To 2
                Using B As New Bitmap(300, 300), G As Graphics = Graphics.FromImage(B)
                    Anim.ImprimirGrafico(G, New RectangleF(0, 0, 300, 300))
                    Copias.Add(B.GetPixel(100, 100))
                End Using
            Next
            Assert.Equal({255, 128, 128}, {Copias(1).R, Copias(1).G, Copias(1).B})
            ' Both prints must match. Blending the already blended copy again would halve the
            ' opacity once more, and G would land near 191.
            Assert.Equal(Copias(0), Copias(1))
        End Using
    End Sub

    <Fact>
    Public Sub CopiarAlPortapapelesDejaElDibujo()
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' The copy goes to the X clipboard, where the owning process has to answer every
            ' request for its contents.
            Campo(Of MenuItem)(F, "MI_CopiarPortapapeles").PerformClick()
            ' Another X client sees a picture on the clipboard; the window answers while it asks, once
            ' Mono has taken the clipboard.
            Dim Reloj As Stopwatch = Stopwatch.StartNew
            ' The wait is timed with a Stopwatch while DoEvents runs, rather than with a sleep, so
            ' the window keeps handling messages for that whole second.
            While Reloj.ElapsedMilliseconds < 1000
                Application.DoEvents()
            End While
            Dim Info As New ProcessStartInfo("xclip", "-selection clipboard -t TARGETS -o") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using Xclip As Process = Process.Start(Info)
                ' ReadToEndAsync collects xclip's output while the loop keeps pumping messages. A
                ' blocking read would hold the UI thread that has to answer xclip's TARGETS
                ' request, and xclip would never exit. PIXMAP among the targets means an image was
                ' offered.
                Dim Salida As Threading.Tasks.Task(Of String) = Xclip.StandardOutput.ReadToEndAsync
                While Not Xclip.HasExited
                    Application.DoEvents()
                End While
                Assert.Contains("PIXMAP", Salida.Result)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LosColoresSeAplicanYQuedanParaLaProximaVez()
        Try
            Using F = AbrirVentana(Anim, Figura)
                ' The colour dialog is modal, so its answer is queued before the menu click. The
                ' chosen colour must reach both the open canvas and a newly built Animador3D.
                AlAbrirse(Of FormConfigColores)(Sub(D)
                                                    D.ColorFondo = Color.Black
                                                    Pulsar(D, "B_Aceptar")
                                                End Sub)
                Campo(Of MenuItem)(F, "MI_ConfigurarColores").PerformClick()
                ' The colours are compared through ToArgb because Color equality also checks
                ' whether a colour is a named one, which a stored and reloaded colour need not
                ' keep.
                Assert.Equal(Color.Black.ToArgb, Campo(Of Color)(Anim, "ColorFondo").ToArgb)
            End Using
            Using Otro As New Animador3D
                Assert.Equal(Color.Black.ToArgb, Campo(Of Color)(Otro, "ColorFondo").ToArgb)
            End Using
        Finally
            ' Deletes the Colores section so other tests start from the default colours.
            DeleteSetting("MAINTraqODS", "Colores")
        End Try
    End Sub

    <Fact>
    Public Sub AyudaMuestraLasTeclasYAcercaDe()
        Using F = AbrirVentana(Anim, Figura)
            Dim Teclas As New List(Of String)
            AlAbrirse(Of FormTeclasRapidas)(Sub(D)
                                                For Each Item As ListViewItem In Control(Of ListView)(D, "LV_Teclas").Items
                                                    Teclas.Add(Item.Text)
                                                Next
                                                Pulsar(D, "B_Cerrar")
                                            End Sub)
            Campo(Of MenuItem)(F, "MI_TeclasRapidas").PerformClick()
            ' The first six keys must appear in exactly this order; Supr only has to be somewhere
            ' in the list.
            Assert.Equal({"R", "T", "S", "D", "M", "Esc"}, Teclas.Take(6))
            Assert.Contains("Supr", Teclas)

            Dim Visto As Boolean = False
            AlAbrirse(Of FormAcercaDe)(Sub(D)
                                           Visto = True
                                           ' The form is closed with its own button so the modal
                                           ' call returns and Visto can be checked.
                                           Pulsar(D, "ButtonSalir")
                                       End Sub)
            Campo(Of MenuItem)(F, "MI_AcercaDe").PerformClick()
            Assert.True(Visto)
        End Using
    End Sub

End Class
