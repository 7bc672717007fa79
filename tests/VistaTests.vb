Imports Dalnolix
Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' Viewing the figure: projection, the view commands and the labels.
''' </summary>
Public Class VistaTests

    <Fact>
    Public Sub ArrastrarRotaOTrasladaYLaRuedaAmplia()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Dim V As ConfigVista = Figura.Vista
            ' Point 6's static screen position is kept to show the drag moves it.
            Dim Antes As PointF = Figura.PuntosPantalla(6).PuntoEstatico
            Dim Cx As Integer = Anim.Width \ 2, Cy As Integer = Anim.Height \ 2
            ' R is pressed before the first drag and T before the second; the assertions show the
            ' first rotates and the second translates.
            Tecla(Anim, Keys.R)
            ' Ten pixels down at Tita 135 turn it Ceiling(10 * (0.5 * |cos 135| + 0.05)) = 5
            ' degrees; thirty to the right in the lower half turn Phi by 30.
            Raton(Anim, "MouseDown", Cx, Cy + 20)
            Raton(Anim, "MouseMove", Cx + 30, Cy + 30)
            Raton(Anim, "MouseUp", Cx + 30, Cy + 30)
            ' 140 is the starting Tita of 135 plus 5, and 255 is a Phi of 225 plus 30.
            Assert.Equal(140.0F, V.AnguloTita)
            Assert.Equal(255.0F, V.AnguloPhi)
            Assert.NotEqual(Antes, Figura.PuntosPantalla(6).PuntoEstatico)

            Tecla(Anim, Keys.T)
            Arrastrar(Anim, Cx, Cy, Cx + 40, Cy - 25)
            ' Offsets follow the drag one to one, and the upward move of 25 pixels gives -25.
            Assert.Equal(New Point(40, -25), New Point(V.OffsetX, V.OffsetY))

            Raton(Anim, "MouseWheel", Cx, Cy, MouseButtons.None, 120)
            ' One wheel notch of delta 120 takes ZoomX from the 100 the panel slider shows to 120,
            ' checked to 3 decimals.
            Assert.Equal(120.0, V.ZoomX, 3)
        End Using
    End Sub

    <Fact>
    Public Sub LasVistasPredefinidasMuestranLaFiguraEntera()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F, 5000)
            ' After each of the five buttons, every projected point must lie inside the canvas
            ' client area; the button name is the failure message.
            For Each Vista As String In {"TBB_VistaYX", "TBB_VistaZX", "TBB_VistaZY", "TBB_Vista3D", "TBB_AjustarVistaActual"}
                PulsarBoton(F, Vista)
                For Each P As ClsPuntoPantalla In Figura.PuntosPantalla
                    Assert.True(Anim.ClientRectangle.Contains(EnPantalla(Anim, P)), Vista)
                Next
            Next
            PulsarBoton(F, "TBB_VistaZX")
            ' Tita 90, Phi 0 is the pair for which LosVectoresDeLosEjesSiguenALosAngulos puts Z
            ' along screen X and X along screen Y.
            Assert.Equal(New PointF(90, 0), New PointF(Figura.Vista.AnguloTita, Figura.Vista.AnguloPhi))
        End Using
    End Sub

    ''' <summary>
    ''' One unit along each world axis, as Transforma.Proyectar puts it on screen (Y up).
    ''' </summary>
    <Fact>
    Public Sub LosVectoresDeLosEjesSiguenALosAngulos()
        Dim V As New ConfigVista
        V.SetEjes(90, 0)
        ' At Tita 90, Phi 0 the Y axis has no screen extent, while X points up and Z points right.
        AssertVector(0, 1, V.VectorX)
        AssertVector(0, 0, V.VectorY)
        AssertVector(1, 0, V.VectorZ)
        ' At Tita 180, Phi 270 the Z axis collapses to a point, leaving X right and Y up.
        V.SetEjes(180, 270)
        AssertVector(1, 0, V.VectorX)
        AssertVector(0, 1, V.VectorY)
        AssertVector(0, 0, V.VectorZ)
        ' Tita 135, Phi 225: X goes right and, foreshortened by (1.2 - 0.707) / 1.2, down.
        V.SetEjes(135, 225)
        AssertVector(0.7071, -0.2054, V.VectorX)
    End Sub

    Private Sub AssertVector(ByVal X As Double, ByVal Y As Double, ByVal V As PointF)
        ' Each coordinate is compared rounded to 3 decimal places, enough for the 4 digit values
        ' above.
        Assert.Equal(X, V.X, 3)
        Assert.Equal(Y, V.Y, 3)
    End Sub

    <Fact>
    Public Sub ElMenuVerMuestraUOcultaCadaParte()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            ' A count taken after each item means each hidden part must strictly lower the drawn
            ' pixel count.
            Dim Todo As Integer = PixelesDibujados(Anim)
            Campo(Of MenuItem)(F, "MI_VerPuntos").PerformClick()
            Dim SinPuntos As Integer = PixelesDibujados(Anim)
            Campo(Of MenuItem)(F, "MI_VerEjes").PerformClick()
            Dim SinEjes As Integer = PixelesDibujados(Anim)
            Assert.False(Anim.PuntosVisibles)
            Assert.True(SinPuntos < Todo)
            Assert.True(SinEjes < SinPuntos)
            ' After one click each, labels are hidden while references and measurement directions
            ' are shown, as checked next.
            For Each Item As String In {"MI_VerEtiquetas", "MI_VerReferencias", "MI_VerSentidos"}
                Campo(Of MenuItem)(F, Item).PerformClick()
            Next
            Assert.False(Anim.EtiquetasVisibles)
            Assert.True(Anim.ReferenciaPuntosVisibles)
            Assert.True(Anim.SentidoMedicionVisible)
            Campo(Of MenuItem)(F, "MI_VerPanel").PerformClick()
            Assert.False(Control(Of PanelAnimador)(F, "PA").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Pixels that differ from the background when the canvas is drawn into a bitmap.
    ''' </summary>
    Private Function PixelesDibujados(ByVal Anim As Animador3D) As Integer
        Using B As Bitmap = Dibujo(Anim)
            ' The background is sampled one pixel in from the bottom left corner, where nothing is
            ' expected to be drawn.
            Dim Fondo As Color = B.GetPixel(1, B.Height - 2)
            Dim N As Integer = 0
            For X As Integer = 0 To B.Width - 1
                ' Every column and row is read with GetPixel, so the count covers the whole
                ' canvas.
                For Y As Integer = 0 To B.Height - 1
                    If B.GetPixel(X, Y) <> Fondo Then N += 1
                Next
            Next
            Return N
        End Using
    End Function

    <Fact>
    Public Sub ElZoomYLaCamaraCambianElDibujo()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            CrearCubo(F)
            Dim P As ClsPuntoPantalla = Figura.PuntosPantalla(6)
            Dim Antes As PointF = P.PuntoEstatico
            ' Slider 75 is zoom 10 ^ 3; the aspect lock carries Y and Z along.
            AlAbrirse(Of FormZoom)(Sub(D)
                                       Control(Of CheckBox)(D, "CB_AspectoEstatico").Checked = True
                                       Control(Of TrackBar)(D, "TB_EstX").Value = 75
                                       D.Close()
                                   End Sub)
            ' CambiarZoom opens FormZoom, where the handler registered above sets the slider and
            ' closes the dialog.
            Anim.CambiarZoom()
            ' ZoomZ reaching 1000 too shows the aspect lock carried the X value to Z.
            Assert.Equal(1000.0, Figura.Vista.ZoomZ, 1)
            Assert.Equal(75, Control(Of TrackBar)(F, "TB_EstX").Value)
            ' Zoom going from 100 to 1000 scales point 6's static X by ten.
            Assert.Equal(Antes.X * 10, P.PuntoEstatico.X, 1)
            Control(Of NumericUpDown)(F, "NUD_Centro_X").Value = 50
            Assert.Equal(50.0F, Figura.Vista.CamaraX)
            ' Moving the camera centre shifts the point away from ten times its old X.
            Assert.NotEqual(Antes.X * 10, P.PuntoEstatico.X)

            ' Away from the origin a zoom change moves the screen centre with it.
            Figura.Vista.ZoomX = 300
            Dim Centro As PointF = Figura.Vista.CentroPantalla
            Figura.Vista.BeginUpdate()
            ' An update batch that changes nothing must leave the centre computed for zoom 300
            ' where it was.
            Figura.Vista.EndUpdate()
            Assert.Equal(Figura.Vista.CentroPantalla, Centro)

            ' A box that is not a number yet, in the camera dialog or the panel, leaves the view
            ' and the panel following later changes.
            Dim Siguio As Boolean
            AlAbrirse(Of FormPropCamara)(Sub(D)
                                             Control(Of NumericUpDown)(D, "NUD_X").Controls.OfType(Of TextBox).First.Text = "-"
                                             Antes = P.PuntoEstatico
                                             Figura.Vista.CamaraX = 0
                                             ' Siguio records, from inside the open dialog,
                                             ' whether a direct CamaraX change still moves point
                                             ' 6.
                                             Siguio = P.PuntoEstatico <> Antes
                                             D.Close()
                                         End Sub)
            Anim.ConfigurarCamara()
            Assert.True(Siguio)
            ' Clearing the panel's Y box must not stop NUD_RotXY from following SetEjes to 100.
            Control(Of NumericUpDown)(F, "NUD_Centro_Y").Controls.OfType(Of TextBox).First.Text = ""
            Figura.Vista.SetEjes(100, 30)
            Assert.Equal(100D, Control(Of NumericUpDown)(F, "NUD_RotXY").Value)
        End Using
    End Sub

    <Fact>
    Public Sub UnaEtiquetaSeInsertaDondeEstaElRatonYSeEncuentraAhi()
        Dim Anim As Animador3D = Nothing, Figura As FiguraODSPresentacion = Nothing
        Using F = AbrirVentana(Anim, Figura)
            Tecla(Anim, Keys.D)
            ' The mouse rests 60 pixels right of and 40 above the centre with no button pressed,
            ' which sets where the label goes.
            Raton(Anim, "MouseMove", Anim.Width \ 2 + 60, Anim.Height \ 2 - 40, MouseButtons.None)
            AlAbrirse(Of FormNuevaEtiqueta)(Sub(D) D.DialogResult = DialogResult.OK)
            Campo(Of MenuItem)(Anim, "MI_InsertarEtiqueta").PerformClick()
            ' A dialog accepted without setting Texto adds no label.
            Assert.Equal(0, Figura.Etiquetas.Count)

            AlAbrirse(Of FormNuevaEtiqueta)(Sub(D)
                                                D.Texto = "Motor"
                                                D.DialogResult = DialogResult.OK
                                            End Sub)
            Campo(Of MenuItem)(Anim, "MI_InsertarEtiqueta").PerformClick()
            Assert.Equal("Motor", Figura.Etiquetas(0).Texto)
            Dim E As ClsEtiquetaPantalla = Figura.EtiquetasPantalla(0)
            ' The rectangle starts at the anchor and grows right and down on screen.
            Dim Esquina As New Point(CInt(Anim.Width / 2 + E.Rectangulo.X), CInt(Anim.Height / 2 - E.Rectangulo.Y))
            ' A point 3 pixels right of and below the corner is inside and finds the label, while
            ' 3 pixels up and left finds none.
            Assert.Same(E, Llamar(Anim, "GetEtiquetaCercana", Esquina.X + 3, Esquina.Y + 3))
            Assert.Null(Llamar(Anim, "GetEtiquetaCercana", Esquina.X - 3, Esquina.Y - 3))
            ' A width above 20 pixels checks the rectangle was given room for the text.
            Assert.True(E.Rectangulo.Width > 20)
        End Using
    End Sub

End Class
