' Main window that routes every menu and toolbar command to the Anim control and keeps menus and
' toolbar buttons in step with Anim's state. Menu items are refreshed each time their menu pops
' up, by reading Animando, Pausado, FiguraODS.Imagen and the visibility flags. Toolbar buttons are
' updated right after each command and from Anim's events. Opening, creating, exiting and closing
' all pass through DescartarCambios, which may save first or abort the action. Printing builds a
' Documento from text regions followed by a RegImpresion that draws Anim's graphic, and Pd's
' PrintPage handler asks Doc for one page at a time until it reports no more pages.
Imports Dalnolix
Imports Dalnolix.MAINTraqODS.Entity
Imports Dalnolix.ImpresiondeDocumentos

Public Class MAINTraqODS

    Public Sub New()
        ' Visual styles are enabled before InitializeComponent so the controls created there are
        ' drawn with them.
        Application.EnableVisualStyles()
        Application.DoEvents()
        InitializeComponent()
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Anim.Focus()

        ' Element 0 of GetCommandLineArgs is the executable path, so a length above 1 means a file
        ' was passed, for example when a figure is opened from the shell.
        If Environment.GetCommandLineArgs.Length > 1 Then

            Dim Arch As String = Environment.GetCommandLineArgs(1)

            ' Only the first argument is checked, and the check ignores case: "C:\fig\bomba.ods"
            ' becomes "...BOMBA.ODS" and is opened, while any other argument is ignored without a
            ' message.
            If Arch.ToUpper.EndsWith("ODS") Then
                Anim.AbrirFigura(Arch)
            End If

        End If

    End Sub

    Private Sub MI_InsertarPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Anim.AgregarPunto()
    End Sub

    Private Sub MI_InsertarCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_InsertarCubo.Click
        Anim.AgregarCubo()
    End Sub

    Private Sub MI_CopiarPortapapeles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_CopiarPortapapeles.Click
        Anim.CopiarGraficoJpeg()
    End Sub

    Private Sub MI_InsertarEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Anim.AgregarEtiqueta()
    End Sub

    Private Sub MI_Dibujo_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_Dibujo.Popup

        ' Menu state is recomputed on every popup rather than kept in sync, so any new Dibujo item
        ' that depends on animation or image state needs a line here.
        MI_InsertarCubo.Enabled = Not Anim.Animando
        MI_InsertarCuerda.Enabled = Not Anim.Animando
        MI_InsertarGrilla.Enabled = Not Anim.Animando
        MI_CrearSentidos.Enabled = Not Anim.Animando
        MI_InsertarImagen.Enabled = Not Anim.Animando
        ' The VB And operator does not short-circuit, so Anim.FiguraODS is read even while
        ' animating and must not be Nothing whenever this menu opens.
        MI_EliminarImagen.Enabled = Not Anim.Animando And Anim.FiguraODS.Imagen IsNot Nothing
        ' Transparency stays available during animation; it only needs a background image to
        ' exist.
        MI_Transparencia.Enabled = Anim.FiguraODS.Imagen IsNot Nothing
        MI_AsistenteOrientacion.Enabled = Not Anim.Animando And Anim.FiguraODS.Imagen IsNot Nothing

        ' At most one of the four items ends up checked, the one equal to the current
        ' TransparenciaImagen; a value outside the four leaves all of them unchecked.
        MI_Trans_Ninguna.Checked = Anim.TransparenciaImagen = EnumTransparenciaImagen.Ninguna
        MI_Trans_Fuerte.Checked = Anim.TransparenciaImagen = EnumTransparenciaImagen.Fuerte
        MI_Trans_Normal.Checked = Anim.TransparenciaImagen = EnumTransparenciaImagen.Normal
        MI_Trans_Suave.Checked = Anim.TransparenciaImagen = EnumTransparenciaImagen.Suave

    End Sub

    Private Sub MI_InsertarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_InsertarGrilla.Click
        Anim.CrearGrilla()
    End Sub

    Private Sub MI_InsertarCuerda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_InsertarCuerda.Click
        Anim.CrearCuerda()
    End Sub

    Private Sub MI_CrearSentidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_CrearSentidos.Click
        Anim.AbrirAsistenteSentidos()
    End Sub

    Private Sub MI_InsertarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_InsertarImagen.Click
        Anim.InsertarImagen()
    End Sub

    Private Sub MI_EliminarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EliminarImagen.Click
        Anim.EliminarImagen()
    End Sub

    Private Sub MI_AsistenteOrientacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AsistenteOrientacion.Click
        Anim.AbrirAsistenteOrientacionEjes()
    End Sub
    Private Sub MI_Trans_Ninguna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Trans_Ninguna.Click
        Anim.TransparenciaImagen = EnumTransparenciaImagen.Ninguna
    End Sub

    Private Sub MI_Trans_Suave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Trans_Suave.Click
        Anim.TransparenciaImagen = EnumTransparenciaImagen.Suave
    End Sub

    Private Sub MI_Trans_Normal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Trans_Normal.Click
        Anim.TransparenciaImagen = EnumTransparenciaImagen.Normal
    End Sub

    Private Sub MI_Trans_Fuerte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Trans_Fuerte.Click
        Anim.TransparenciaImagen = EnumTransparenciaImagen.Fuerte
    End Sub

    Private Sub MI_ConfigurarCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ConfigurarCamara.Click
        Anim.ConfigurarCamara()
    End Sub

    Private Sub MI_ModificarZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ModificarZoom.Click
        Anim.CambiarZoom()
    End Sub

    Private Sub MI_AbrirFigura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AbrirFigura.Click

        ' DescartarCambios returns True only when it is safe to replace the figure, so a cancelled
        ' prompt or a failed save leaves the current figure open.
        If Me.DescartarCambios("¿Desea guardar los cambios?") Then
            Anim.AbrirFigura()
        End If

    End Sub

    Private Sub MI_GuardarFigura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_GuardarFigura.Click
        Anim.GuardarFiguraComo()
    End Sub

    Private Sub MI_Guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Guardar.Click
        Anim.GuardarFigura()
    End Sub

    Private Sub MI_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Salir.Click

        ' End stops the process at once, so this prompt is the only one on this path and the
        ' Closing handler does not ask again.
        If Me.DescartarCambios("¿Desea guardar los cambios antes de salir?") Then
            End
        End If

    End Sub

    Private Sub MAINTraqODS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is cancelled when the user picks Cancel or when the save chosen with Yes does
        ' not succeed.
        e.Cancel = Not Me.DescartarCambios("¿Desea guardar los cambios antes de salir?")
    End Sub

    Private Sub MI_NuevaFigura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_NuevaFigura.Click

        If Me.DescartarCambios("¿Desea guardar los cambios?") Then
            Anim.NuevaFigura()
        End If

    End Sub

    Private Sub MI_Imprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Imprimir.Click
        Imprimir()
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on. That happens when nothing is unsaved, when the user
    ''' answers No (discard), or when the user answers Yes and GuardarFigura reports success.
    ''' Answering Cancel returns False.
    ''' </summary>
    Private Function DescartarCambios(ByVal MsgFinal As String) As Boolean

        If Anim.HayCambiosSinGuardar Then

            Dim Result As MsgBoxResult = MsgBox("Los cambios en la figura no han sido guardados." & vbNewLine & vbNewLine & MsgFinal, MsgBoxStyle.YesNoCancel, "MAINTraq ODS")

            If Result = MsgBoxResult.Cancel Then
                Return False
            ElseIf Result = MsgBoxResult.No Then
                Return True
            ElseIf Result = MsgBoxResult.Yes Then
                ' The save result is passed straight back, so a failed or aborted save blocks the
                ' action that asked for it.
                Return Anim.GuardarFigura()
            End If

        Else

            Return True

        End If

    End Function

    Private Sub MI_AdministrarMediciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AdministrarMediciones.Click
        Anim.AdministrarMediciones()
    End Sub
    Private Sub MI_Archivo_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Archivo.Popup

        ' File operations are blocked while an animation runs, which matches the toolbar buttons
        ' disabled in MI_Animar_Click and TB_ButtonClick.
        MI_AbrirFigura.Enabled = Not Anim.Animando
        MI_Guardar.Enabled = Not Anim.Animando
        MI_GuardarFigura.Enabled = Not Anim.Animando
        MI_NuevaFigura.Enabled = Not Anim.Animando
        MI_AdministrarMediciones.Enabled = Not Anim.Animando

    End Sub

    Private Sub MI_Ver_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Ver.Popup
        MI_VerDiagramaEstatico.Checked = Anim.DiagramaEstaticoVisible
        MI_VerPuntos.Checked = Anim.PuntosVisibles
        MI_VerEjes.Checked = Anim.EjesVisibles
        MI_VerEtiquetas.Checked = Anim.EtiquetasVisibles
        MI_VerReferencias.Checked = Anim.ReferenciaPuntosVisibles
        MI_VerSentidos.Checked = Anim.SentidoMedicionVisible
        ' The sentidos and reference options only make sense with points shown, so they are
        ' disabled while points are hidden, yet they still show their stored checked value.
        MI_VerSentidos.Enabled = Anim.PuntosVisibles
        MI_VerReferencias.Enabled = Anim.PuntosVisibles
        ' The item shows as checked only when the flag is set and an image exists, so an
        ' image-less figure never displays a checked item.
        MI_VerImagen.Checked = Anim.ImagenFondoVisible And Anim.FiguraODS.Imagen IsNot Nothing
        MI_VerImagen.Enabled = Anim.FiguraODS.Imagen IsNot Nothing
        MI_VerPanel.Checked = PA.Visible
    End Sub

    Private Sub MI_VerPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerPuntos.Click
        Anim.PuntosVisibles = Not Anim.PuntosVisibles
    End Sub

    Private Sub MI_VerEjes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerEjes.Click
        Anim.EjesVisibles = Not Anim.EjesVisibles
    End Sub

    Private Sub MI_VerReferencias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerReferencias.Click
        ' This toggle and the sentidos toggle are the only ones wrapped in BeginUpdate/EndUpdate;
        ' keep each pair balanced if the code between them grows.
        Anim.BeginUpdate()
        Anim.ReferenciaPuntosVisibles = Not Anim.ReferenciaPuntosVisibles
        Anim.EndUpdate()
    End Sub

    Private Sub MI_VerEtiquetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerEtiquetas.Click
        Anim.EtiquetasVisibles = Not Anim.EtiquetasVisibles
    End Sub

    Private Sub MI_VerSentidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerSentidos.Click
        Anim.BeginUpdate()
        Anim.SentidoMedicionVisible = Not Anim.SentidoMedicionVisible
        Anim.EndUpdate()
    End Sub

    Private Sub MI_VerPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerPanel.Click
        ' The toolbar button's pushed state follows through PA_VisibleChanged, so this line needs
        ' no toolbar update.
        PA.Visible = Not PA.Visible
    End Sub
    Private Sub MI_VerImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerImagen.Click
        Anim.ImagenFondoVisible = Not Anim.ImagenFondoVisible
    End Sub

    Private Sub MI_VelRapida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VelRapida.Click
        Anim.VelocidadAnimacion = Animador3D.EnuVelocidadAnimacion.Rapida
    End Sub

    Private Sub MI_VelNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VelNormal.Click
        Anim.VelocidadAnimacion = Animador3D.EnuVelocidadAnimacion.Normal
    End Sub

    Private Sub MI_VelLenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VelLenta.Click
        Anim.VelocidadAnimacion = Animador3D.EnuVelocidadAnimacion.Lenta
    End Sub

    Private Sub MI_VelAnimacion_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VelAnimacion.Popup

        ' All three items are cleared first and only the matching one is set again; a speed
        ' outside the three leaves none checked.
        MI_VelLenta.Checked = False
        MI_VelNormal.Checked = False
        MI_VelRapida.Checked = False

        Select Case Anim.VelocidadAnimacion
            Case Animador3D.EnuVelocidadAnimacion.Lenta
                MI_VelLenta.Checked = True
            Case Animador3D.EnuVelocidadAnimacion.Normal
                MI_VelNormal.Checked = True
            Case Animador3D.EnuVelocidadAnimacion.Rapida
                MI_VelRapida.Checked = True
        End Select

    End Sub

    Private Sub MI_Animar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Animar.Click

        ' This toggle repeats the TBB_AnimarDetener branch of TB_ButtonClick, and both must stay
        ' identical. The button state below reads Anim.Animando after the call, so it relies on
        ' AnimacionEmpezar and AnimacionDetener having already updated that flag.
        If Anim.Animando Then
            Anim.AnimacionDetener()
            ' The button image index switches to 9 after stopping and to 10 after starting. Pushed
            ' is released here because a stopped animation can no longer be paused.
            TBB_AnimarDetener.ImageIndex = 9
            TBB_Pausar.Pushed = False
        Else
            Anim.AnimacionEmpezar()
            TBB_AnimarDetener.ImageIndex = 10
        End If

        ' Both step buttons are disabled after any start or stop, since neither leaves the
        ' animation paused, and stepping is allowed only while paused.
        TBB_RetrocederAnimacion.Enabled = False
        TBB_AvanzarAnimacion.Enabled = False
        ' Pause is usable only while animating, and the editing buttons are usable only while not
        ' animating.
        TBB_Pausar.Enabled = Anim.Animando
        TBB_Nuevo.Enabled = Not Anim.Animando
        TBB_Guardar.Enabled = Not Anim.Animando
        TBB_Abrir.Enabled = Not Anim.Animando
        TBB_Vincular.Enabled = Not Anim.Animando
        TBB_AgregarPunto.Enabled = Not Anim.Animando
        TBB_AgregarCubo.Enabled = Not Anim.Animando
        TBB_ModoDibujar.Enabled = Not Anim.Animando
        TBB_ModoSeleccionar.Enabled = Not Anim.Animando
        TBB_InsertarImagen.Enabled = Not Anim.Animando
        TBB_ModoMover.Enabled = Not Anim.Animando
        TBB_ModoNumerar.Enabled = Not Anim.Animando

    End Sub

    Private Sub MI_Pausar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Pausar.Click

        ' Resuming goes through AnimacionEmpezar, the same call that starts an animation. The step
        ' buttons are enabled only in the paused branch, which matches the TBB_Pausar branch of
        ' TB_ButtonClick.
        If Anim.Pausado Then
            Anim.AnimacionEmpezar()
            TBB_Pausar.Pushed = False
            TBB_RetrocederAnimacion.Enabled = False
            TBB_AvanzarAnimacion.Enabled = False
        Else
            Anim.AnimarPausa()
            TBB_RetrocederAnimacion.Enabled = True
            TBB_AvanzarAnimacion.Enabled = True
            TBB_Pausar.Pushed = True
        End If

    End Sub

    Private Sub MI_Animacion_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Animacion.Popup

        ' Captions are set at popup time from Animando and Pausado. For example, while running and
        ' paused, the items read "Detener" and "Continuar", and Pausar is enabled only while an
        ' animation exists.
        If Anim.Animando Then

            MI_Animar.Text = "Detener"

            If Anim.Pausado Then
                MI_Pausar.Text = "Continuar"
            Else
                MI_Pausar.Text = "Pausar"
            End If

            MI_Pausar.Enabled = True
        Else
            MI_Animar.Text = "Animar"
            MI_Pausar.Text = "Pausar"
            MI_Pausar.Enabled = False
        End If

        MI_VerDiagramaEstatico.Checked = Anim.DiagramaEstaticoVisible

    End Sub

    Private Sub MI_VerDiagramaEstatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_VerDiagramaEstatico.Click
        Anim.DiagramaEstaticoVisible = Not Anim.DiagramaEstaticoVisible
    End Sub


    Private Sub MI_GenerarVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_GenerarVideo.Click
        Anim.GenerarVideo()
    End Sub

    Private Sub MI_ConfigurarColores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ConfigurarColores.Click
        Anim.ConfigurarColores()
    End Sub

    Private Sub MI_Unidades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Unidades.Click
        Anim.ConfigurarUnidades()
    End Sub

    Private Sub TB_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB.ButtonClick

        ' Buttons are identified by reference with Is, so each button needs its own ElseIf branch,
        ' and a button with no match does nothing.
        If e.Button Is TBB_Abrir Then

            If Me.DescartarCambios("¿Desea guardar los cambios?") Then
                Anim.AbrirFigura()
            End If

        ElseIf e.Button Is TBB_Guardar Then
            Anim.GuardarFigura()
        ElseIf e.Button Is TBB_Nuevo Then

            If Me.DescartarCambios("¿Desea guardar los cambios?") Then
                Anim.NuevaFigura()
            End If

        ElseIf e.Button Is TBB_CopiarPortapapeles Then
            Anim.CopiarGraficoJpeg()
        ElseIf e.Button Is TBB_AgregarCubo Then
            Anim.AgregarCubo()
        ElseIf e.Button Is TBB_AgregarPunto Then
            Anim.AgregarPunto()
        ElseIf e.Button Is TBB_AgregarCuerda Then
            Anim.CrearCuerda()
        ElseIf e.Button Is TBB_AgregarGrilla Then
            Anim.CrearGrilla()
        ElseIf e.Button Is TBB_Vincular Then

        ElseIf e.Button Is TBB_AnimarDetener Then
            ' The Animar menu item repeats this branch; a change here needs the same change in
            ' MI_Animar_Click.
            If Anim.Animando Then
                Anim.AnimacionDetener()
                TBB_Pausar.Pushed = False
                TBB_AnimarDetener.ImageIndex = 9
            Else
                Anim.AnimacionEmpezar()
                TBB_AnimarDetener.ImageIndex = 10
            End If
            TBB_RetrocederAnimacion.Enabled = False
            TBB_AvanzarAnimacion.Enabled = False

            TBB_Pausar.Enabled = Anim.Animando
            TBB_Nuevo.Enabled = Not Anim.Animando
            TBB_Guardar.Enabled = Not Anim.Animando
            TBB_Abrir.Enabled = Not Anim.Animando
            TBB_Vincular.Enabled = Not Anim.Animando
            TBB_AgregarPunto.Enabled = Not Anim.Animando
            TBB_AgregarCubo.Enabled = Not Anim.Animando
            TBB_ModoDibujar.Enabled = Not Anim.Animando
            TBB_ModoMover.Enabled = Not Anim.Animando
            TBB_ModoNumerar.Enabled = Not Anim.Animando
            TBB_ModoSeleccionar.Enabled = Not Anim.Animando
            TBB_InsertarImagen.Enabled = Not Anim.Animando

        ElseIf e.Button Is TBB_Pausar Then

            If Anim.Pausado Then
                Anim.AnimacionEmpezar()
                TBB_Pausar.Pushed = False
                TBB_RetrocederAnimacion.Enabled = False
                TBB_AvanzarAnimacion.Enabled = False
            Else
                Anim.AnimarPausa()
                TBB_RetrocederAnimacion.Enabled = True
                TBB_AvanzarAnimacion.Enabled = True
                TBB_Pausar.Pushed = True
            End If

        ElseIf e.Button Is TBB_RetrocederAnimacion Then
            ' The step direction is passed as a Keys value: Left steps back and Right steps
            ' forward.
            Anim.AvanzarRetrocederAnimacion(Keys.Left)
        ElseIf e.Button Is TBB_AvanzarAnimacion Then
            Anim.AvanzarRetrocederAnimacion(Keys.Right)
        ElseIf e.Button Is TBB_Panel Then
            ' Toggling PA raises VisibleChanged, which sets TBB_Panel.Pushed, so the button and
            ' the menu item agree whichever one is used.
            PA.Visible = Not PA.Visible
        ElseIf e.Button Is TBB_AjustarVistaActual Then
            Anim.Autoescalar()
        ElseIf e.Button Is TBB_InsertarImagen Then
            Anim.InsertarImagen()
        ElseIf e.Button Is TBB_ImagenVisible Then
            Anim.ImagenFondoVisible = Not Anim.ImagenFondoVisible
        ElseIf e.Button Is TBB_ModoDibujar Then
            ' The mode buttons only set ModoOperacion here; their Pushed state is set only in
            ' Anim_OnModoOperacionChanges.
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Dibujar
        ElseIf e.Button Is TBB_ModoMover Then
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Mover
        ElseIf e.Button Is TBB_ModoRotar Then
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Rotar
        ElseIf e.Button Is TBB_ModoSeleccionar Then
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Seleccionar
        ElseIf e.Button Is TBB_ModoTransladar Then
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Transladar
        ElseIf e.Button Is TBB_ModoNumerar Then
            Anim.ModoOperacion = Animador3D.EnuModoOperacion.Numerar
        ElseIf e.Button Is TBB_GenerarVideo Then
            Anim.GenerarVideo()
        ElseIf e.Button Is TBB_VistaYX Then
            Anim.ConfigurarVistaYX()
        ElseIf e.Button Is TBB_VistaZX Then
            Anim.ConfigurarVistaZX()
        ElseIf e.Button Is TBB_VistaZY Then
            Anim.ConfigurarVistaZY()
        ElseIf e.Button Is TBB_Vista3D Then
            Anim.ConfigurarVista3D()
        ElseIf e.Button Is TBB_VistaImg Then
            Anim.ConfigurarVistaImagen()
        End If

    End Sub

    Private Sub PA_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PA.VisibleChanged
        ' Both the menu and the toolbar toggle PA, so syncing here covers both paths.
        TBB_Panel.Pushed = PA.Visible
    End Sub

    Private Sub MI_Encabezado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Encabezado.Click
        ImpresiondeDocumentos.EncabezadoService.MostrarFormConfigurar("MAINTraq ODS")
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that each new PrintDocument assigned in Imprimir is attached to
    ''' Pd_PrintPage automatically.
    ''' </summary>
    Private WithEvents Pd As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Doc lives for the life of the form and is reused by every print, so Imprimir clears its
    ''' regions before adding new ones.
    ''' </summary>
    Private Doc As New Documento

    Private Sub Imprimir()

        Me.Pd = New Drawing.Printing.PrintDocument
        ' The page orientation follows the shape of the control: an 800x600 Anim prints landscape,
        ' and a 600x800 or square one prints portrait.
        Pd.DefaultPageSettings.Landscape = Anim.Width > Anim.Height

        'Configurar dialogo de impresion
        Dim PrintDiag As New System.Windows.Forms.PrintDialog
        PrintDiag.Document = Pd
        ' Selection, print-to-file and page ranges are turned off, so the dialog offers only the
        ' printer and its settings.
        PrintDiag.AllowSelection = False
        PrintDiag.AllowPrintToFile = False
        PrintDiag.AllowSomePages = False

        'Mostrar dialogo de impresión
        If Not PrintDiag.ShowDialog = Windows.Forms.DialogResult.OK Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The settings chosen in the dialog are copied onto the document before margins and name
        ' are set.
        Pd.PrinterSettings = PrintDiag.PrinterSettings

        Pd.DocumentName = Anim.GetFigureName

        ' The Margins constructor takes left, right, top and bottom in hundredths of an inch,
        ' giving a 1 inch left margin and 0.6 inch for the other three.
        Pd.DefaultPageSettings.Margins = New Drawing.Printing.Margins(100, 60, 60, 60)

        ' Clearing is required because Doc keeps the regions of the previous print, which would
        ' otherwise print again.
        Doc.Regiones.Clear()

        ' The header comes from the shared header service under the application name, the same key
        ' MI_Encabezado_Click uses to configure it.
        Doc.Encabezado = ImpresiondeDocumentos.EncabezadoService.GetEncabezado("MAINTraq ODS", "")

        'Agregando titulo
        Dim T As New RegionTexto
        T.Texto = Anim.GetFigureName.ToUpper
        T.Centrar = True
        T.DejarEspacio = False
        T.DibujarMarco = False
        Doc.Regiones.Add(T)

        'Agregando medicion universo
        T.DejarEspacio = False

        ' Measurement name, date and frequency are added only while animating. These three lines
        ' are what RegImpresion.GetSize makes its extra 80 units of room for.
        If Anim.Animando Then

            Dim medname As New RegionTexto
            medname.Texto = "MEDICION: " & Anim.GetMedicionName
            medname.Centrar = False
            medname.DejarEspacio = False
            medname.DibujarMarco = False

            Dim Fecha As New RegionTexto
            Fecha.Texto = "FECHA: " & Anim.GetMedicionFecha
            Fecha.Centrar = False
            Fecha.DejarEspacio = False
            Fecha.DibujarMarco = False

            Dim Frec As New RegionTexto
            Frec.Texto = "FRECUENCIA: " & Anim.GetMedicionCPM
            Frec.Centrar = False
            Frec.DejarEspacio = False
            Frec.DibujarMarco = False

            Doc.Regiones.Add(medname)
            Doc.Regiones.Add(Fecha)

            Doc.Regiones.Add(Frec)

        End If

        ' The graphic region goes last, after the title and any measurement lines, so the layout
        ' can size it with whatever height those leave.
        Doc.Regiones.Add(GetRegionImpresion)

        Try
            ' Print raises Pd.PrintPage once per page. Any exception is reduced to a message box,
            ' and the cursor below is restored whether or not printing failed.
            Pd.Print()
        Catch ex As Exception
            MsgBox("Se produjo un error al imprimir el documento.", MsgBoxStyle.Exclamation, "MAINTraq ODS")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Function GetRegionImpresion() As I_Region
        Return New RegImpresion(Anim)
    End Function

    ''' <summary>
    ''' Adapter that lets Documento lay out and print Anim's graphic as a single region. Documento
    ''' supplies the size limit through GetSize and the page and rectangle through the two
    ''' properties, and drawing goes back to Animador3D.ImprimirGrafico.
    ''' </summary>
    Private Class RegImpresion
        Implements I_Region

        Private Vis As Animador3D

        Public Sub New(ByVal Vis As Animador3D)
            Me.Vis = Vis
        End Sub

        ''' <summary>
        ''' Always reports True; assignments are ignored.
        ''' </summary>
        Public Property DejarEspacio() As Boolean Implements ImpresiondeDocumentos.I_Region.DejarEspacio
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Returns the largest size that keeps the control's width-to-height ratio and fits inside
        ''' the limit. For example, with a 700x900 limit while animating, Alto = 900-30-80 = 790. A
        ''' control of 800x600 gives FAncho 0.875 and Falto about 1.32, so the width bounds the
        ''' result: 700 x 525. A control of 400x800 gives FAncho 1.75 and Falto about 0.99, so the
        ''' height bounds it: 395 x 790.
        ''' </summary>
        Public Function GetSize(ByVal TamañoMaximo As System.Drawing.Size, ByVal G As System.Drawing.Graphics) As System.Drawing.Size Implements ImpresiondeDocumentos.I_Region.GetSize

            Dim Alto As Single
            Dim Ancho = CSng(TamañoMaximo.Width)
            ' 30 units of height are always held back, and 80 more while Vis is animating, under
            ' the same condition that makes Imprimir add three text lines.
            Alto = TamañoMaximo.Height - 30

            If Vis.Animando Then
                Alto -= 80
            End If

            Dim FAncho As Single = Ancho / Me.Vis.Width
            Dim Falto As Single = Alto / Me.Vis.Height

            ' The smaller scale factor decides which side fills the limit, and the other side is
            ' scaled from Vis's own ratio so the image is not distorted.
            If FAncho > Falto Then
                Return New Size(CInt(Me.Vis.Width / Me.Vis.Height * Alto), CInt(Alto))
            Else
                Return New Size(CInt(Ancho), CInt(Ancho * Me.Vis.Height / Me.Vis.Width))
            End If

        End Function

        Public Sub Imprimir(ByVal G As System.Drawing.Graphics, ByVal Pagina As Integer) Implements ImpresiondeDocumentos.I_Region.Imprimir
            ' Documento may call this for every page, so drawing happens only on the page stored
            ' in Pagina. The Graphics is clipped to the assigned rectangle so the graphic cannot
            ' spill over neighbouring regions.
            If Pagina = Me.Pagina Then
                G.Clip = New Region(Me.RegionDeImpresion)
                Me.Vis.ImprimirGrafico(G, RegionDeImpresion)
            End If
        End Sub

        ''' <summary>
        ''' Pagina and RegionDeImpresion are plain stored values; this class never assigns them and
        ''' only reads them in Imprimir.
        ''' </summary>
        Public Property Pagina() As Integer Implements ImpresiondeDocumentos.I_Region.Pagina

        Public Property RegionDeImpresion() As System.Drawing.RectangleF Implements ImpresiondeDocumentos.I_Region.RegionDeImpresion

    End Class

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Pd.PrintPage
        ' Each call prints the next pending page of Doc inside the margin rectangle, and printing
        ' continues while Doc returns True.
        e.HasMorePages = Doc.ImprimirProximaPagina(e.Graphics, e.MarginBounds)
    End Sub

    Private Sub Anim_OnImagenChanges() Handles Anim.OnImagenChanges
        ' The image toggle is enabled only when the figure has an image. Without one it is also
        ' released, so it never appears pushed for a missing image.
        TBB_ImagenVisible.Enabled = Anim.FiguraODS.Imagen IsNot Nothing

        If TBB_ImagenVisible.Enabled Then
            TBB_ImagenVisible.Pushed = Anim.ImagenFondoVisible
        Else
            TBB_ImagenVisible.Pushed = False
        End If

    End Sub

    Private Sub Anim_OnModoOperacionChanges() Handles Anim.OnModoOperacionChanges

        ' All mode buttons are released first and only the current mode's button is pushed again,
        ' so they behave like a radio group; an unlisted mode leaves none pushed.
        TBB_ModoDibujar.Pushed = False
        TBB_ModoTransladar.Pushed = False
        TBB_ModoSeleccionar.Pushed = False
        TBB_ModoRotar.Pushed = False
        TBB_ModoMover.Pushed = False
        TBB_ModoNumerar.Pushed = False

        Select Case Anim.ModoOperacion
            Case Animador3D.EnuModoOperacion.Dibujar
                TBB_ModoDibujar.Pushed = True
            Case Animador3D.EnuModoOperacion.Mover
                TBB_ModoMover.Pushed = True
            Case Animador3D.EnuModoOperacion.Rotar
                TBB_ModoRotar.Pushed = True
            Case Animador3D.EnuModoOperacion.Seleccionar
                TBB_ModoSeleccionar.Pushed = True
            Case Animador3D.EnuModoOperacion.Transladar
                TBB_ModoTransladar.Pushed = True
            Case Animador3D.EnuModoOperacion.Numerar
                TBB_ModoNumerar.Pushed = True
        End Select
    End Sub

    ''' <summary>
    ''' The wait cursor set here stays until OnFinishReading, so both events are expected in pairs.
    ''' </summary>
    Private Sub Anim_OnStartReading() Handles Anim.OnStartReading
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub Anim_OnFinishReading() Handles Anim.OnFinishReading
        Me.Cursor = Cursors.Default
        ' A newly read figure may or may not carry a background image, so the image toggle is
        ' refreshed the same way an image change refreshes it.
        Anim_OnImagenChanges()
    End Sub

    Private Sub Anim_OnNameFiguraChanges(ByVal name As String) Handles Anim.OnNameFiguraChanges
        ' For a figure named "Bomba1" the caption reads "Bomba1 - MAINTraq ODS 2.0".
        Me.Text = name & " - " & "MAINTraq ODS 2.0"
    End Sub

    ''' <summary>
    ''' Adds two points, one at the origin and one at (300, 300, 300), then a Vinculo joining them.
    ''' The points are added to the figure before the link that refers to them.
    ''' </summary>
    Private Sub CrearPuntosEjemplo()

        Dim P1 As New Punto
        P1.X = 0
        P1.Y = 0
        P1.Z = 0

        Dim P2 As New Punto
        P2.X = 300
        P2.Y = 300
        P2.Z = 300

        Me.Anim.FiguraODS.Puntos.Add(P1)
        Me.Anim.FiguraODS.Puntos.Add(P2)

        Dim v As New Vinculo(P1, P2)
        Me.Anim.FiguraODS.Vinculos.Add(v)

    End Sub

    Private Sub MI_AcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AcercaDe.Click
        Dim FormAC As New FormAcercaDe
        ' Shown modally, so the main window waits until the dialog closes.
        FormAC.ShowDialog()
    End Sub

    Private Sub MI_TeclasRapidas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_TeclasRapidas.Click
        Anim.MostrarFormTeclasRapidas()
    End Sub


End Class
