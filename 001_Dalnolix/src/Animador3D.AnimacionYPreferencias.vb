' Draws the animator's central view and up to three side insets, copies the drawing to the
' clipboard as a JPEG bitmap or an enhanced metafile, and runs the rotation animation from a timer
' that advances the angle T00. It also shows the colour, unit and hotkey dialogs, keeps colours
' and units in per-user settings, and finds free point ids and numbers. Every Dibujar* method
' reuses the one shared Vista projection. Each must therefore set size, axes and zoom between
' BeginUpdate and EndUpdate before drawing. Drawing then always goes axes or image, links, points,
' labels, so each later layer paints over the earlier ones.
Option Strict On
Option Explicit On

Imports Dalnolix.MAINTraqODS
Imports Dalnolix.MAINTraqODS.Entity
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class Animador3D
    Inherits GraficadorBase

    ''' <summary>
    ''' Win32 interop wrapper that places an enhanced metafile on the clipboard in the
    ''' enhanced-metafile format, with no managed wrapper in between.
    ''' </summary>
    Private Class ClipboardMetafileHelper
        Public Declare Function OpenClipboard Lib "user32.dll" (ByVal hWnd As System.IntPtr) As Boolean

        Public Declare Function EmptyClipboard Lib "user32.dll" () As Boolean

        Public Declare Function SetClipboardData Lib "user32.dll" (ByVal uFormat As Integer, ByVal hWnd As System.IntPtr) As System.IntPtr

        Public Declare Function CloseClipboard Lib "user32.dll" () As Boolean

        Public Declare Function CopyEnhMetaFile Lib "gdi32.dll" Alias "CopyEnhMetaFileA" (ByVal hemfSrc As System.IntPtr, ByVal hNULL As System.IntPtr) As System.IntPtr

        Public Declare Function DeleteEnhMetaFile Lib "gdi32.dll" (ByVal hemfSrc As System.IntPtr) As Boolean

        ''' <summary>
        ''' Returns True only when the clipboard accepted the copied handle. It returns False when
        ''' the metafile has no handle, the copy fails, the clipboard cannot be opened or it cannot
        ''' be emptied. On success the clipboard owns the copy.
        ''' </summary>
        Public Shared Function PutEnhMetafileOnClipboard(ByVal hWnd As IntPtr, ByVal mf As Metafile) As Boolean
            Dim bResult As [Boolean] = False
            bResult = False

            Dim hEMF As IntPtr, hEMF2 As IntPtr
            hEMF = mf.GetHenhmetafile()
            ' invalidates mf
            If Not hEMF.Equals(New IntPtr(0)) Then
                ' The clipboard is given its own copy because the original handle is deleted
                ' below, whatever the result.
                hEMF2 = CopyEnhMetaFile(hEMF, New IntPtr(0))
                If Not hEMF2.Equals(New IntPtr(0)) Then
                    If OpenClipboard(hWnd) Then

                        If EmptyClipboard() Then
                            Dim hRes As IntPtr
                            hRes = SetClipboardData(14, hEMF2)
                            ' 14 = CF_ENHMETAFILE
                            bResult = hRes.Equals(hEMF2)
                            CloseClipboard()
                        End If
                    End If
                End If
                ' Only the original handle is released here. Deleting hEMF2 as well would leave
                ' the clipboard pointing at a freed metafile.
                DeleteEnhMetaFile(hEMF)
            End If

            Return bResult
        End Function
    End Class

    ''' <summary>
    ''' Operating modes of the animator; both AnimacionEmpezar and AnimacionDetener set Rotar.
    ''' </summary>
    Public Enum EnuModoOperacion As Integer
        Seleccionar = 0
        Dibujar = 1
        Mover = 2
        Rotar = 3
        Transladar = 4
        Numerar = 5
    End Enum

    ''' <summary>
    ''' Explicit integer values, so converting a member to a number yields 1, 13 or 31 rather than a
    ''' 0-based index.
    ''' </summary>
    Public Enum EnuVelocidadAnimacion As Integer
        Lenta = 1
        Normal = 13
        Rapida = 31
    End Enum

    Public Delegate Sub OnFinishReadingEventHandler()
    Public Delegate Sub OnImagenChangesEventHandler()
    Public Delegate Sub OnModoOperacionChangesEventHandler()
    Public Delegate Sub OnNameFiguraChangesEventHandler(ByVal name As String)
    Public Delegate Sub OnStartReadingEventHandler()

    ''' <summary>
    ''' Configures Vista for the central rectangle with the central angles, then applies the same
    ''' static and dynamic zoom to all three axes so the figure scales uniformly. After that it
    ''' draws the four layers and a border in the axis colour.
    ''' </summary>
    Private Sub DibujarCentral(ByVal G As Graphics)
        Vista.BeginUpdate()

        Vista.Tamaño = R_Central.Size
        Vista.SetEjes(Tita_Central, Phi_Central)
        Vista.ZoomX = Esc_Central
        Vista.ZoomY = Esc_Central
        Vista.ZoomZ = Esc_Central

        Vista.ZoomDinamicoX = Din_Central
        Vista.ZoomDinamicoY = Din_Central
        Vista.ZoomDinamicoZ = Din_Central

        ' _ImagenFondoVisible is one field shared by all views, so each view sets it before its
        ' draw calls. After painting it keeps the value of the last view drawn.
        _ImagenFondoVisible = Img_Central

        Vista.EndUpdate()
        DibujarEjesImg(G, R_Central, False, False)
        DibujarVinculos(G, R_Central)
        DibujarPuntos(G, R_Central)
        DibujarEtiquetas(G, R_Central)

        ' The border is drawn last so that it stays visible above points and labels that reach the
        ' edge.
        G.DrawRectangle(New Pen(ColorEjes, 1), R_Central.X, R_Central.Y, R_Central.Width, R_Central.Height)
    End Sub
    ''' <summary>
    ''' Draws the top inset only when the video configuration marks it valid. The three insets share
    ''' the Esc_Lateral and Din_Lateral zoom values and differ only in rectangle and angles. The
    ''' background image shows only when the inset's view is set to Imagen.
    ''' </summary>
    Private Sub DibujarSuperior(ByVal G As Graphics)
        If Fconfig.RecuadroSuperiorValido Then
            Vista.BeginUpdate()

            Vista.Tamaño = R_Sup.Size
            Vista.SetEjes(Tita_Sup, Phi_Sup)
            Vista.ZoomX = Esc_Lateral
            Vista.ZoomY = Esc_Lateral
            Vista.ZoomZ = Esc_Lateral

            Vista.ZoomDinamicoX = Din_Lateral
            Vista.ZoomDinamicoY = Din_Lateral
            Vista.ZoomDinamicoZ = Din_Lateral
            _ImagenFondoVisible = (Fconfig.VistaRecuadroSuperior = FormConfigVideo.EnumVistaRecuadro.Imagen)

            Vista.EndUpdate()
            DibujarEjesImg(G, R_Sup, False, True)
            DibujarVinculos(G, R_Sup)
            DibujarPuntos(G, R_Sup)
            DibujarEtiquetas(G, R_Sup)
            G.DrawRectangle(New Pen(ColorEjes, 1), R_Sup.X, R_Sup.Y, R_Sup.Width, R_Sup.Height)
        End If
    End Sub
    ''' <summary>
    ''' Middle inset, following the same steps as DibujarSuperior but with R_Med and the middle
    ''' angles.
    ''' </summary>
    Private Sub DibujarMedio(ByVal G As Graphics)
        If Fconfig.RecuadroMedioValido Then
            Vista.BeginUpdate()

            Vista.Tamaño = R_Med.Size
            Vista.SetEjes(Tita_Med, Phi_Med)
            Vista.ZoomX = Esc_Lateral
            Vista.ZoomY = Esc_Lateral
            Vista.ZoomZ = Esc_Lateral

            Vista.ZoomDinamicoX = Din_Lateral
            Vista.ZoomDinamicoY = Din_Lateral
            Vista.ZoomDinamicoZ = Din_Lateral

            _ImagenFondoVisible = (Fconfig.VistaRecuadroMedio = FormConfigVideo.EnumVistaRecuadro.Imagen)
            Vista.EndUpdate()
            DibujarEjesImg(G, R_Med, False, True)
            DibujarVinculos(G, R_Med)
            DibujarPuntos(G, R_Med)
            DibujarEtiquetas(G, R_Med)
            G.DrawRectangle(New Pen(ColorEjes, 1), R_Med.X, R_Med.Y, R_Med.Width, R_Med.Height)
        End If
    End Sub
    ''' <summary>
    ''' Bottom inset, following the same steps as DibujarSuperior but with R_Inf and the bottom
    ''' angles.
    ''' </summary>
    Private Sub DibujarInferior(ByVal G As Graphics)
        If Fconfig.RecuadroInferiorValido Then
            Vista.BeginUpdate()

            Vista.Tamaño = R_Inf.Size
            Vista.SetEjes(Tita_Inf, Phi_Inf)
            Vista.ZoomX = Esc_Lateral
            Vista.ZoomY = Esc_Lateral
            Vista.ZoomZ = Esc_Lateral

            Vista.ZoomDinamicoX = Din_Lateral
            Vista.ZoomDinamicoY = Din_Lateral
            Vista.ZoomDinamicoZ = Din_Lateral

            _ImagenFondoVisible = (Fconfig.VistaRecuadroInferior = FormConfigVideo.EnumVistaRecuadro.Imagen)
            Vista.EndUpdate()
            DibujarEjesImg(G, R_Inf, False, True)
            DibujarVinculos(G, R_Inf)
            DibujarPuntos(G, R_Inf)
            DibujarEtiquetas(G, R_Inf)
            G.DrawRectangle(New Pen(ColorEjes, 1), R_Inf.X, R_Inf.Y, R_Inf.Width, R_Inf.Height)
        End If
    End Sub

    ''' <summary>
    ''' Renders the whole control area into a bitmap without touching Vista, so it uses whatever
    ''' projection the last Dibujar* call left, which may be an inset's.
    ''' </summary>
    Public Sub CopiarGraficoJpeg()
        Dim bm As Bitmap = New Bitmap(Width, Height)
        Dim objGraphics As Graphics = Graphics.FromImage(bm)
        Dim bmNew As Bitmap
        Dim R As New RectangleF(0, 0, Width, Height)

        DibujarEjesImg(objGraphics, R, False, False)
        DibujarVinculos(objGraphics, R)
        DibujarPuntos(objGraphics, R)
        DibujarEtiquetas(objGraphics, R)

        objGraphics.Dispose()
        Dim Stream As New System.IO.MemoryStream
        ' Encoding to JPEG and reloading makes the clipboard image carry JPEG compression. The
        ' stream stays open because a GDI+ image loaded with Image.FromStream needs its stream for
        ' as long as the image lives.
        bm.Save(Stream, ImageFormat.Jpeg)
        bmNew = CType(Image.FromStream(Stream), Bitmap)
        ' Passing True keeps the data on the clipboard after the application exits.
        Clipboard.SetDataObject(bmNew, True)
    End Sub

    ''' <summary>
    ''' Records the drawing into a metafile sized in pixels to the control, using the control's
    ''' device context as the reference. Like the JPEG copy, it draws with the current Vista state.
    ''' </summary>
    Public Sub CopiarGraficoMetaFile()
        Dim g1 As Graphics = CreateGraphics()
        Dim hdc As IntPtr = g1.GetHdc()
        Dim mf As New Metafile(hdc, New Rectangle(0, 0, Width, Height), _
        MetafileFrameUnit.Pixel)
        Dim g2 As Graphics = Graphics.FromImage(mf)

        Dim R As New RectangleF(0, 0, Width, Height)
        DibujarEjesImg(g2, R, False, False)
        DibujarVinculos(g2, R)
        DibujarPuntos(g2, R)
        DibujarEtiquetas(g2, R)

        ' The metafile's Graphics must be disposed before the metafile is used, since recording
        ' only finishes on disposal. The reference hdc is released only after that.
        g2.Dispose()
        g1.ReleaseHdc(hdc)
        g1.Dispose()
        ' Copy the Metafile to the clipboard.
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Handle, mf)
    End Sub

    ''' <summary>
    ''' Starts timed rotation. Editing is turned off for the whole animation.
    ''' </summary>
    Public Sub AnimacionEmpezar()
        ModoOperacion = EnuModoOperacion.Rotar
        V2_Animando = True
        T_Animacion.Enabled = True
        Interfaz.EdicionHabilitada = False
    End Sub
    ''' <summary>
    ''' Resets T00 to 0 before redrawing, so the figure returns to its rest position. Editing comes
    ''' back only if a point is still selected.
    ''' </summary>
    Public Sub AnimacionDetener()
        T_Animacion.Enabled = False
        V2_Animando = False
        ModoOperacion = EnuModoOperacion.Rotar
        T00 = 0
        Actualizar()
        If PuntoSeleccionado IsNot Nothing Then
            Interfaz.EdicionHabilitada = True
        End If
    End Sub
    ''' <summary>
    ''' Stops only the timer. T00 and V2_Animando are kept, which is the state in which
    ''' AvanzarRetrocederAnimacion can step frames.
    ''' </summary>
    Public Sub AnimarPausa()
        T_Animacion.Enabled = False
    End Sub
    Private Sub T_Animacion_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Animacion.Tick
        ' The angle wraps once by 360. For example, 350 plus a delta of 31 gives 381, which
        ' becomes 21. Exactly 360 is kept, because the test is strictly greater than 360.
        T00 += CInt(DeltaAnimacion)
        If T00 > 360 Then
            T00 -= 360
        End If
        Actualizar()
    End Sub
    Public Sub AvanzarRetrocederAnimacion(ByVal letra As Keys)
        ' Frame stepping works only while Animando is true and the timer is stopped, that is,
        ' during a pause.
        If Animando And Not T_Animacion.Enabled Then
            If letra = Keys.Right Then
                T00 += 1
                ' Stepping right from 360 gives 361, which wraps to 1.
                If T00 > 360 Then
                    T00 -= 360
                End If
            End If
            If letra = Keys.Left Then
                T00 -= 1
                ' Stepping left from 0 gives -1, which wraps to 359.
                If T00 < 0 Then
                    T00 += 360
                End If
            End If
            Actualizar()
        End If
    End Sub

    Public Sub MostrarFormTeclasRapidas()
        Dim F As New FormTeclasRapidas
        F.ShowDialog()
    End Sub
    ''' <summary>
    ''' Loads every current colour into the dialog. On OK it copies them all back, redraws and
    ''' persists them. Cancel changes nothing.
    ''' </summary>
    Public Sub ConfigurarColores()
        Dim C As New FormConfigColores
        C.ColorDiagrama = ColorVinculo
        C.ColorDiagramaEstatico = ColorVinculoEstatico
        C.ColorEditorPuntos = ColorEditorPuntos
        C.ColorEjes = ColorEjes
        C.ColorFondo = ColorFondo
        C.ColorPunto = ColorPunto
        C.ColorPuntoSeleccionado = ColorPuntoSeleccionado
        C.ColorReferencias = ColorReferencias
        C.ColorSentido = ColorSentido
        C.ColorTexto = ColorTexto
        C.ColorEtiquetas = ColorEtiquetas
        C.ColorFondoEtiquetas = ColorFondoEtiquetas
        If C.ShowDialog() = DialogResult.OK Then
            ColorVinculo = C.ColorDiagrama
            ColorVinculoEstatico = C.ColorDiagramaEstatico
            ColorEditorPuntos = C.ColorEditorPuntos
            ColorEjes = C.ColorEjes
            ColorFondo = C.ColorFondo
            ColorPunto = C.ColorPunto
            ColorPuntoSeleccionado = C.ColorPuntoSeleccionado
            ColorReferencias = C.ColorReferencias
            ColorSentido = C.ColorSentido
            ColorTexto = C.ColorTexto
            ColorEtiquetas = C.ColorEtiquetas
            ColorFondoEtiquetas = C.ColorFondoEtiquetas
            Actualizar()
            GuardarColores()
        End If
    End Sub
    ''' <summary>
    ''' Saves only when the chosen unit differs from the current one. No redraw is requested here.
    ''' </summary>
    Public Sub ConfigurarUnidades()
        Dim F As New FormConfigUnidades
        F.Unidad = Vista.Unidad
        If F.ShowDialog() = DialogResult.OK Then
            If F.Unidad <> Vista.Unidad Then
                Vista.Unidad = F.Unidad
                GuardarUnidades()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the smallest positive id not used by any point, by testing 1, 2, 3 and so on against
    ''' every point. For example, ids {1,2,4} give 3, and an empty figure gives 1.
    ''' </summary>
    Private Function BuscarIdLibre() As Integer
        Dim Libre As Boolean
        Dim P As Punto
        Dim R As Integer = 0
        Do
            Libre = True
            R += 1
            For Each P In Figura.Puntos
                If P.Id = R Then
                    Libre = False
                    Exit For
                End If
            Next
            If Libre Then Exit Do
        Loop
        Return R
    End Function
    ''' <summary>
    ''' Returns one more than the largest id, never less than 1. For example, ids {1,2,4} give 5,
    ''' and an empty figure or ids that are all zero or below give 1.
    ''' </summary>
    Private Function BuscarMaxIdLibre() As Integer
        Dim R As Integer = 1
        Dim P As Punto
        For Each P In Figura.Puntos
            If P.Id >= R Then
                R = P.Id + 1
            End If
        Next
        Return R
    End Function
    ''' <summary>
    ''' Same search as BuscarIdLibre but over Numero. For example, numbers {2,3} give 1.
    ''' </summary>
    Private Function BuscarNumeroLibre() As Integer
        Dim Libre As Boolean
        Dim P As Punto
        Dim R As Integer = 0
        Do
            Libre = True
            R += 1
            For Each P In Figura.Puntos
                If P.Numero = R Then
                    Libre = False
                    Exit For
                End If
            Next
            If Libre Then Exit Do
        Loop
        Return R
    End Function
    ''' <summary>
    ''' Same rule as BuscarMaxIdLibre but over Numero. For example, numbers {2,3} give 4.
    ''' </summary>
    Private Function BuscarMaxNumeroLibre() As Integer
        Dim R As Integer = 1
        Dim P As Punto
        For Each P In Figura.Puntos
            If P.Numero >= R Then
                R = P.Numero + 1
            End If
        Next
        Return R
    End Function

    ''' <summary>
    ''' Each colour is stored as its ARGB integer in text form under the Colores section, and the
    ''' default colour is used when the key is absent. Stored text that is not an integer makes CInt
    ''' throw, and nothing here catches it. Key names must match those in GuardarColores.
    ''' </summary>
    Private Sub CargarColores()
        ColorVinculo = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Vinculos", _
                                                                     Color.Blue.ToArgb.ToString)))
        ColorVinculoEstatico = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "VinculoEstatico", _
                                                         Color.Violet.ToArgb.ToString)))
        ColorEditorPuntos = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "EditorPuntos", _
                                                                     Color.Violet.ToArgb.ToString)))
        ColorEjes = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Ejes", _
                                                                  Color.Black.ToArgb.ToString)))
        ColorFondo = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Fondo", _
                                                                  Color.White.ToArgb.ToString)))
        ColorPunto = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "ColorPunto", _
                                                                  Color.Red.ToArgb.ToString)))
        ColorPuntoSeleccionado = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "PuntoSeleccionado", _
                                                                  Color.Fuchsia.ToArgb.ToString)))
        ColorReferencias = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Referencias", _
                                                                         Color.Red.ToArgb.ToString)))
        ColorSentido = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Sentido", _
                                                                         Color.Orange.ToArgb.ToString)))
        ColorTexto = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "TextoEjes", _
                                                                  Color.Black.ToArgb.ToString)))
        ColorEtiquetas = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "Etiquetas", _
                                                      Color.Black.ToArgb.ToString)))
        ColorFondoEtiquetas = System.Drawing.Color.FromArgb(CInt(GetSetting("MAINTraqODS", "Colores", "FondoEtiquetas", _
                                                Color.LightGoldenrodYellow.ToArgb.ToString)))
    End Sub
    ''' <summary>
    ''' Any failure is swallowed. Keys written before the failing one stay saved, and later ones are
    ''' skipped.
    ''' </summary>
    Private Sub GuardarColores()
        Try
            SaveSetting("MAINTraqODS", "Colores", "Vinculos", ColorVinculo.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "VinculoEstatico", ColorVinculoEstatico.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "EditorPuntos", ColorEditorPuntos.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "Ejes", ColorEjes.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "Fondo", ColorFondo.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "ColorPunto", ColorPunto.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "PuntoSeleccionado", ColorPuntoSeleccionado.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "Referencias", ColorReferencias.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "Sentido", ColorSentido.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "TextoEjes", ColorTexto.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "Etiquetas", ColorEtiquetas.ToArgb.ToString)
            SaveSetting("MAINTraqODS", "Colores", "FondoEtiquetas", ColorFondoEtiquetas.ToArgb.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CargarUnidades()
        Dim u As String = GetSetting("MAINTraqODS", "Unidades", "Amplitud", "mils")
        ' Only the exact text "mils", also the default when nothing is stored, selects
        ' mils; any other stored text selects µm.
        If u = "mils" Then
            Vista.Unidad = MAINTraqODS.Entity.EnumUnidadMedicion.mils
        Else
            Vista.Unidad = MAINTraqODS.Entity.EnumUnidadMedicion.µm
        End If
    End Sub
    ''' <summary>
    ''' Stores the enum name. CargarUnidades treats only "mils" specially, so any other stored name
    ''' loads as µm.
    ''' </summary>
    Private Sub GuardarUnidades()
        Try
            SaveSetting("MAINTraqODS", "Unidades", "Amplitud", Vista.Unidad.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetProgramTitle() As String
        Return "MAINTraq ODS"
    End Function


    ''' <summary>
    ''' The setter first hands the current Figura to the panel and then stores it, so value must not
    ''' be Nothing.
    ''' </summary>
    Public Property Interfaz() As PanelAnimador
        Get
            Return _Interfaz
        End Get
        Set(ByVal value As PanelAnimador)
            value.Figura = Figura
            _Interfaz = value
        End Set
    End Property

    ''' <summary>
    ''' Plain data holder with public fields and no logic, pairing the mouse position with a nearby
    ''' screen point and link, along with perpendicular and parallel distances.
    ''' </summary>
    Private Class ClsPuntoAlineado
        Public PuntoCercano As ClsPuntoPantalla
        Public PuntoMouse As ClsPuntoPantalla
        Public Vinculo As ClsVinculoPantalla
        Public PuntoExistente As Boolean
        Public DistanciaPerpendicular As Single
        Public DistanciaParalela As Single
    End Class
End Class
