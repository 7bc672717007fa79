' Keeps two sets of three trackbars in step with the static and dynamic per-axis zoom factors of a
' ConfigVista, which the form edits directly. Each slider position is the base-10 logarithm of a
' zoom scaled to 0–100. Positions are read from the view on construction and again whenever the
' view raises OnVariablesDibujoChanges. Moving a slider turns its position back into a clamped
' zoom and writes it between BeginUpdate and EndUpdate, optionally scaling the other two axes by
' the same ratio. CargandoValores must be set around every reload so the ValueChanged handlers
' ignore slider moves made by the code.
Partial Class FormZoom
#Region " Propiedades "
    Private WithEvents Vista As ConfigVista
#End Region
#Region " Declaraciones "
    ''' <summary>
    ''' True while the sliders are filled from the view; every ValueChanged handler returns early on
    ''' it, so rounded positions are never written back as a new zoom.
    ''' </summary>
    Dim CargandoValores As Boolean
#End Region
#Region " Inicializacion "
    Public Sub New(ByVal Vista As ConfigVista)
        Me.InitializeComponent()
        Me.Vista = Vista
        Me.CargandoValores = True
        Me.CargarZoomEstatico()
        Me.CargarZoomDinamico()
        Me.CargandoValores = False
    End Sub
#End Region
#Region " Constantes "
#End Region
#Region " Métodos Auxiliares "
    ''' <summary>
    ''' Maps the static range 1 to 10000 onto 0–100 as log10(zoom)/4*100, so a zoom of 100 gives 50.
    ''' </summary>
    Private Sub CargarZoomEstatico()
        ' With a background image shown, the static axes are locked to keep their proportions, and
        ' the user cannot untick that box.
        If Me.Vista.HayImagenFondoVisible Then Me.CB_AspectoEstatico.Checked = True
        Me.CB_AspectoEstatico.Enabled = Not Me.Vista.HayImagenFondoVisible
        Me.TB_EstX.Value = Math.Log10(Me.Vista.ZoomX) / 4 * 100
        Me.TB_EstY.Value = Math.Log10(Me.Vista.ZoomY) / 4 * 100
        Me.TB_EstZ.Value = Math.Log10(Me.Vista.ZoomZ) / 4 * 100
    End Sub
    ''' <summary>
    ''' The dynamic range 0.001 to 10000 spans seven decades, shifted by 3 so that 0.001 sits at 0.
    ''' A zoom of 1 gives 3/7*100, about 42.86, which becomes 43 when stored in the integer Value.
    ''' </summary>
    Private Sub CargarZoomDinamico()
        Me.TB_DinX.Value = (Math.Log10(Me.Vista.ZoomDinamicoX) + 3) / 7 * 100
        Me.TB_DinY.Value = (Math.Log10(Me.Vista.ZoomDinamicoY) + 3) / 7 * 100
        Me.TB_DinZ.Value = (Math.Log10(Me.Vista.ZoomDinamicoZ) + 3) / 7 * 100

    End Sub
#End Region
#Region " Handlers Estaticos "
    ''' <summary>
    ''' Focusing on hover lets the trackbar take keyboard input without a click first.
    ''' </summary>
    Private Sub TB_EstX_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstX.MouseEnter, TB_EstY.MouseEnter, TB_EstZ.MouseEnter
        CType(sender, TrackBar).Focus()
    End Sub
    Private Sub TB_EstX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstX.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        ' Inverse of CargarZoomEstatico: position 75 gives 10^3 = 1000, then the result is clamped
        ' to 1–10000.
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(10 ^ (4 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 1), 10000)
        ' Ratio of the new X zoom to the old one. For example, going from 100 to 1000 gives 10, so
        ' a Y zoom of 50 becomes 500 when the aspect is kept.
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomX
        Me.Vista.ZoomX = NuevoZoom_px
        If Me.CB_AspectoEstatico.Checked Then
            ' Each scaled axis is clamped on its own, so near the limits the proportions between
            ' axes are not fully kept.
            Me.Vista.ZoomY = Math.Min(Math.Max(Me.Vista.ZoomY * Factor, 1), 10000)
            Me.Vista.ZoomZ = Math.Min(Math.Max(Me.Vista.ZoomZ * Factor, 1), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
    ''' <summary>
    ''' Same as the X handler, with Y as the driving axis.
    ''' </summary>
    Private Sub TB_EstY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstY.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(10 ^ (4 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 1), 10000)
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomY
        Me.Vista.ZoomY = NuevoZoom_px
        If Me.CB_AspectoEstatico.Checked Then
            Me.Vista.ZoomX = Math.Min(Math.Max(Me.Vista.ZoomX * Factor, 1), 10000)
            Me.Vista.ZoomZ = Math.Min(Math.Max(Me.Vista.ZoomZ * Factor, 1), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
    ''' <summary>
    ''' Same as the X handler, with Z as the driving axis.
    ''' </summary>
    Private Sub TB_EstZ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstZ.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(10 ^ (4 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 1), 10000)
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomZ
        Me.Vista.ZoomZ = NuevoZoom_px
        If Me.CB_AspectoEstatico.Checked Then
            Me.Vista.ZoomY = Math.Min(Math.Max(Me.Vista.ZoomY * Factor, 1), 10000)
            Me.Vista.ZoomX = Math.Min(Math.Max(Me.Vista.ZoomX * Factor, 1), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
#End Region
#Region " Handlers Dinámicos "
    Private Sub TB_Din_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinX.MouseEnter, TB_DinY.MouseEnter, TB_DinZ.MouseEnter
        CType(sender, TrackBar).Focus()
    End Sub
    Private Sub TB_DinX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinX.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        ' Inverse of CargarZoomDinamico: position 50 gives 0.001*10^3.5, about 3.16, clamped to
        ' 0.001–10000.
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(0.001 * 10 ^ (7 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 0.001), 10000)
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomDinamicoX
        Me.Vista.ZoomDinamicoX = NuevoZoom_px
        ' The dynamic aspect lock uses its own checkbox, separate from the static one and not
        ' forced by a background image.
        If Me.CB_AspectoDinamico.Checked Then
            Me.Vista.ZoomDinamicoY = Math.Min(Math.Max(Me.Vista.ZoomDinamicoY * Factor, 0.001), 10000)
            Me.Vista.ZoomDinamicoZ = Math.Min(Math.Max(Me.Vista.ZoomDinamicoZ * Factor, 0.001), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
    ''' <summary>
    ''' Same as the dynamic X handler, with Y driving.
    ''' </summary>
    Private Sub TB_DinY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinY.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(0.001 * 10 ^ (7 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 0.001), 10000)
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomDinamicoY
        Me.Vista.ZoomDinamicoY = NuevoZoom_px
        If Me.CB_AspectoDinamico.Checked Then
            Me.Vista.ZoomDinamicoX = Math.Min(Math.Max(Me.Vista.ZoomDinamicoX * Factor, 0.001), 10000)
            Me.Vista.ZoomDinamicoZ = Math.Min(Math.Max(Me.Vista.ZoomDinamicoZ * Factor, 0.001), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
    ''' <summary>
    ''' Same as the dynamic X handler, with Z driving.
    ''' </summary>
    Private Sub TB_DinZ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinZ.ValueChanged
        If Me.CargandoValores Then Return
        Me.Vista.BeginUpdate()
        Dim NuevoZoom_px As Single = Math.Min(Math.Max(0.001 * 10 ^ (7 * CType(sender, System.Windows.Forms.TrackBar).Value / 100), 0.001), 10000)
        Dim Factor As Single = NuevoZoom_px / Me.Vista.ZoomDinamicoZ
        Me.Vista.ZoomDinamicoZ = NuevoZoom_px
        If Me.CB_AspectoDinamico.Checked Then
            Me.Vista.ZoomDinamicoX = Math.Min(Math.Max(Me.Vista.ZoomDinamicoX * Factor, 0.001), 10000)
            Me.Vista.ZoomDinamicoY = Math.Min(Math.Max(Me.Vista.ZoomDinamicoY * Factor, 0.001), 10000)
        End If
        Me.Vista.EndUpdate()
    End Sub
#End Region
    ''' <summary>
    ''' Reloads both slider sets under CargandoValores, so refreshing the sliders does not write
    ''' back into the view.
    ''' </summary>
    Private Sub Vista_OnVariablesDibujoChanges() Handles Vista.OnVariablesDibujoChanges
        Me.CargandoValores = True
        Me.CargarZoomEstatico()
        Me.CargarZoomDinamico()
        Me.CargandoValores = False
    End Sub
End Class
