' A WinForms panel that mirrors a FiguraODSPresentacion. It shows a combo box of measurements, a
' list view with one row per measured axis of each screen point, camera and zoom controls for the
' figure's view, and an editor for the selected point. Events from the figure, its view and each
' point flow into the panel and refresh the controls, and edits in the controls flow back into the
' figure, the view or the point. Two flags stop this from looping: CargandoValores makes change
' handlers return early while controls are being filled from the model, and ModificandoValores
' makes the reload methods skip while the panel is writing to the model. File reading is bracketed
' by OnStartReading and OnFinishReadingPri, which hold list updates and then build every row in
' one pass.
Imports Dalnolix.MAINTraqODS.Entity
Public Class PanelAnimador
    ''' <summary>
    ''' Placeholder item for the combo box when there is no real measurement to pick. Selecting it
    ''' sets the figure's selected measurement to Nothing, and it is removed once real measurements
    ''' arrive.
    ''' </summary>
    Private MedicionFantasma As MedicionODS
    ''' <summary>
    ''' Holds one LviPunto per screen point. This keeps each wrapper, and so its WithEvents
    ''' handlers, alive, and OnPuntoRemoved searches it by reference.
    ''' </summary>
    Private ColPuntosLvi As New ArrayList
    ''' <summary>
    ''' True while controls are being written from the model, so their TextChanged, ValueChanged and
    ''' CheckedChanged handlers do not push the same values back.
    ''' </summary>
    Private CargandoValores As Boolean = False
    ''' <summary>
    ''' True while the panel itself is writing to the view or the point, so CargarVista and
    ''' CargarDatosPunto do not overwrite the boxes the user is typing in.
    ''' </summary>
    Private ModificandoValores As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Set before any control is touched so that handlers fired during construction return
        ' early. It stays True until PanelAnimador_Load clears it.
        CargandoValores = True
        ' The point editor stays disabled until CargarDatosPunto receives a selected point.
        TP_Puntos.Enabled = False
        MedicionFantasma = New MedicionODS
        MedicionFantasma.Nombre = "Seleccionar Medición"
        CB_Mediciones.Items.Add(MedicionFantasma)
        CB_Mediciones.SelectedItem = MedicionFantasma
        ' LVIComparer orders rows by point number and, within one number, X before Y before Z.
        LV_Mediciones.Sorting = SortOrder.Ascending
        LV_Mediciones.ListViewItemSorter = New LVIComparer()
    End Sub

    ''' <summary>
    ''' A typed list of LviPunto built on CollectionBase. The Item property casts on read, so a
    ''' stored object of another type fails at that cast.
    ''' </summary>
    Private Class ColeccionDeLVIPunto
        Inherits CollectionBase

        Default Public ReadOnly Property Item(ByVal index As Integer) As LviPunto
            Get
                Return CType(List(index), LviPunto)
            End Get
        End Property

        Public Function Add(ByVal value As LviPunto) As Integer
            Return (List.Add(value))
        End Function

        Public Function IndexOf(ByVal value As LviPunto) As Integer
            Return (List.IndexOf(value))
        End Function

        ''' <summary>
        ''' List.Remove on CollectionBase throws ArgumentException for an item that is not present,
        ''' so the Contains test turns that case into a silent no-op.
        ''' </summary>
        Public Sub Remove(ByVal value As LviPunto)
            If Contains(value) = False Then Exit Sub
            List.Remove(value)

        End Sub

        Public Function Contains(ByVal value As LviPunto) As Boolean
            Return (List.Contains(value))
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(LviPunto) Then

            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(LviPunto) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(LviPunto) Then

            End If
        End Sub

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(LviPunto) Then
            End If
        End Sub

        ''' <summary>
        ''' Forwards to CollectionBase.Clear, which runs the OnClear and OnClearComplete hooks
        ''' around emptying the list.
        ''' </summary>
        Public Shadows Sub Clear()
            MyBase.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' Binds one screen point to up to three list rows, one for each of X, Y and Z. All three
    ''' LviMed objects are always created, but a row sits in the list only while the point has a
    ''' measurement on that axis, so a row can be re-added later when the axis changes. The class
    ''' also follows the figure's selected point to highlight its own rows.
    ''' </summary>
    Private Class LviPunto
        Private WithEvents _PuntoPantalla As ClsPuntoPantalla
        Private WithEvents Figura As FiguraODSPresentacion
        Private LV As ListView
        Private LVI_X As LviMed
        Private LVI_Y As LviMed
        Private LVI_Z As LviMed
        ''' <summary>
        ''' Records whether this point's rows are currently highlighted, so repeated selection
        ''' events do not restyle them again.
        ''' </summary>
        Private Selected As Boolean

        ''' <summary>
        ''' Ordenar sorts the list after adding the rows, and actualizar wraps the adds in
        ''' BeginUpdate/EndUpdate. Bulk loaders pass False for both because they already hold an
        ''' update and attach the sorter once at the end.
        ''' </summary>
        Sub New(ByVal PP As ClsPuntoPantalla, ByVal LV As ListView, _
                ByVal Fig As FiguraODSPresentacion, ByVal Ordenar As Boolean, ByVal actualizar As Boolean)
            _PuntoPantalla = PP
            Me.LV = LV
            Figura = Fig
            LVI_X = New LviMed(PP, Fig.Vista, LviMed.Enum_Sentido.X)
            LVI_Y = New LviMed(PP, Fig.Vista, LviMed.Enum_Sentido.Y)
            LVI_Z = New LviMed(PP, Fig.Vista, LviMed.Enum_Sentido.Z)
            If actualizar Then Me.LV.BeginUpdate()
            ' Only axes with a measurement get a row, so a point measured on X and Z shows two
            ' rows.
            If PP.Punto.HayMedX Then Me.LV.Items.Add(LVI_X)
            If PP.Punto.HayMedY Then Me.LV.Items.Add(LVI_Y)
            If PP.Punto.HayMedZ Then Me.LV.Items.Add(LVI_Z)
            If Ordenar Then Me.LV.Sort()
            If actualizar Then Me.LV.EndUpdate()
        End Sub

        Public ReadOnly Property PuntoPantalla() As ClsPuntoPantalla
            Get
                Return _PuntoPantalla
            End Get
        End Property
        ''' <summary>
        ''' Removes only the rows that are actually in the list, since an axis without a measurement
        ''' was never added. Setting the WithEvents fields to Nothing detaches their handlers, so
        ''' the wrapper stops reacting to the point and to the figure.
        ''' </summary>
        Public Sub Delete()
            If LV.Items.Contains(LVI_X) Then LV.Items.Remove(LVI_X)
            If LV.Items.Contains(LVI_Y) Then LV.Items.Remove(LVI_Y)
            If LV.Items.Contains(LVI_Z) Then LV.Items.Remove(LVI_Z)
            LVI_X = Nothing
            LVI_Y = Nothing
            LVI_Z = Nothing
            _PuntoPantalla = Nothing
            Figura = Nothing
            LV = Nothing
        End Sub

        ''' <summary>
        ''' A new number changes the sort key, so the list is re-sorted and then scrolled to keep
        ''' the moved rows in view.
        ''' </summary>
        Private Sub _PuntoPantalla_OnNumeroChange(ByVal PP As ClsPuntoPantalla) Handles _PuntoPantalla.OnNumeroChange

            LV.Sort()

            LVI_X.EnsureVisible()
            LVI_Y.EnsureVisible()
            LVI_Z.EnsureVisible()
        End Sub

        ''' <summary>
        ''' First removes the rows whose axis lost its measurement, then adds the rows whose axis
        ''' gained one. Each row's presence therefore ends up matching HayMedX, HayMedY and HayMedZ.
        ''' </summary>
        Private Sub _PuntoPantalla_OnSentidoChange(ByVal PP As ClsPuntoPantalla) Handles _PuntoPantalla.OnSentidoChange
            If LV.Items.Contains(LVI_X) And PP.Punto.HayMedX = False Then
                LV.Items.Remove(LVI_X)
            End If
            If LV.Items.Contains(LVI_Y) And PP.Punto.HayMedY = False Then
                LV.Items.Remove(LVI_Y)
            End If
            If LV.Items.Contains(LVI_Z) And PP.Punto.HayMedZ = False Then
                LV.Items.Remove(LVI_Z)
            End If

            If LV.Items.Contains(LVI_X) = False And PP.Punto.HayMedX Then
                LV.Items.Add(LVI_X)
            End If
            If LV.Items.Contains(LVI_Y) = False And PP.Punto.HayMedY Then
                LV.Items.Add(LVI_Y)
            End If
            If LV.Items.Contains(LVI_Z) = False And PP.Punto.HayMedZ Then
                LV.Items.Add(LVI_Z)
            End If
        End Sub

        Private Sub Figura_OnMedicionSeleccionadaChanges() Handles Figura.OnMedicionSeleccionadaChanges


        End Sub

        ''' <summary>
        ''' When the figure's selected point is this one, its rows turn bold and red and are
        ''' scrolled into view. When the selection moves elsewhere, they go back to regular black.
        ''' Selected gates both branches, so each transition happens once.
        ''' </summary>
        Private Sub Figura_OnPuntoSeleccionadoChanges() Handles Figura.OnPuntoSeleccionadoChanges
            Dim Font As New Font("arial", 10, FontStyle.Bold), Font2 As New Font("arial", 10)
            If Figura.PuntoSeleccionado Is PuntoPantalla Then
                If Selected = False Then
                    LVI_X.Font = Font
                    LVI_Y.Font = Font
                    LVI_Z.Font = Font
                    LVI_X.ForeColor = Color.Red
                    LVI_Y.ForeColor = Color.Red
                    LVI_Z.ForeColor = Color.Red
                    LVI_X.EnsureVisible()
                    LVI_Y.EnsureVisible()
                    LVI_Z.EnsureVisible()
                    Selected = True
                End If
            ElseIf Selected Then
                LVI_X.Font = Font2
                LVI_Y.Font = Font2
                LVI_Z.Font = Font2
                LVI_X.ForeColor = Color.Black
                LVI_Y.ForeColor = Color.Black
                LVI_Z.ForeColor = Color.Black
                Selected = False
            End If
        End Sub
    End Class

    ''' <summary>
    ''' One list row for one axis of a point. Text holds the point number with sign and axis, for
    ''' example "12   +X"; sub-item 1 holds the amplitude and sub-item 2 the phase. The row
    ''' refreshes itself from events raised by the point and by the view.
    ''' </summary>
    Private Class LviMed
        Inherits ListViewItem

        Enum Enum_Sentido
            X = 0
            Y = 1
            Z = 2
        End Enum

        Private WithEvents _Punto As ClsPuntoPantalla
        Private WithEvents _Vista As ConfigVista
        Private _Sentido As Enum_Sentido

        Sub New(ByVal PuntoPantalla As ClsPuntoPantalla, ByVal vista As ConfigVista, _
        ByVal S As Enum_Sentido)
            _Punto = PuntoPantalla
            _Vista = vista
            _Sentido = S
            ' Creates sub-items 1 and 2 before the Set methods write to them. Index 0 is the
            ' item's own Text.
            SubItems.Add("")
            SubItems.Add("")
            Font = New Font("arial", 10)
            SetValorAmp()
            SetValorFase()
            SetValorNumero()
        End Sub

        Public ReadOnly Property Punto() As ClsPuntoPantalla
            Get
                Return _Punto
            End Get
        End Property

        Public ReadOnly Property Sentido() As Enum_Sentido
            Get
                Return _Sentido
            End Get
        End Property

        ''' <summary>
        ''' A new measurement changes both amplitude and phase, but not the label.
        ''' </summary>
        Private Sub _Punto_OnMedicionChangePri() Handles _Punto.OnMedicionChangePri
            SetValorAmp()
            SetValorFase()
        End Sub

        Private Sub _Punto_OnNumeroChangePri(ByVal PP As ClsPuntoPantalla) Handles _Punto.OnNumeroChangePri
            SetValorNumero()
        End Sub

        ''' <summary>
        ''' A sign change only affects the "+X"/"-X" part of the label.
        ''' </summary>
        Private Sub _Punto_OnSentidoChangePri(ByVal PP As ClsPuntoPantalla) Handles _Punto.OnSentidoChangePri
            SetValorNumero()
        End Sub

        ''' <summary>
        ''' A unit change reformats the amplitude only, because phase does not depend on the unit.
        ''' </summary>
        Private Sub _Vista_OnUnidadChanges() Handles _Vista.OnUnidadChanges
            SetValorAmp()
        End Sub

        ''' <summary>
        ''' Phase is rounded to a whole number, and Math.Round rounds halves to even, so 123.6 shows
        ''' "124  " and 122.5 shows "122  ". With no measurement the cell shows "0  ".
        ''' </summary>
        Private Sub SetValorFase()
            If _Punto.Medicion Is Nothing Then
                SubItems(2).Text = "0  "
            Else
                Select Case _Sentido
                    Case Enum_Sentido.X
                        SubItems(2).Text = Math.Round(_Punto.Medicion.Fase_X).ToString & "  "
                    Case Enum_Sentido.Y
                        SubItems(2).Text = Math.Round(_Punto.Medicion.Fase_Y).ToString & "  "
                    Case Enum_Sentido.Z
                        SubItems(2).Text = Math.Round(_Punto.Medicion.Fase_Z).ToString & "  "
                End Select
            End If

        End Sub

        ''' <summary>
        ''' A sign of exactly 1 gives "+" and any other value gives "-". For example, Numero 7 with
        ''' SentidoY = -1 gives "7   -Y".
        ''' </summary>
        Private Sub SetValorNumero()
            Select Case _Sentido
                Case Enum_Sentido.X
                    If _Punto.Punto.SentidoX = 1 Then
                        Text = _Punto.Punto.Numero.ToString & "   +X"
                    Else
                        Text = _Punto.Punto.Numero.ToString & "   -X"
                    End If
                Case Enum_Sentido.Y
                    If _Punto.Punto.SentidoY = 1 Then
                        Text = _Punto.Punto.Numero.ToString & "   +Y"
                    Else
                        Text = _Punto.Punto.Numero.ToString & "   -Y"
                    End If
                Case Enum_Sentido.Z
                    If _Punto.Punto.SentidoZ = 1 Then
                        Text = _Punto.Punto.Numero.ToString & "   +Z"
                    Else
                        Text = _Punto.Punto.Numero.ToString & "   -Z"
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' With no measurement the cell shows zero, formatted in the current unit like any other
        ''' amplitude.
        ''' </summary>
        Private Sub SetValorAmp()
            If _Punto.Medicion Is Nothing Then
                SubItems(1).Text = AmpToString(0.0F)
            Else
                Select Case _Sentido
                    Case Enum_Sentido.X
                        SubItems(1).Text = AmpToString(_Punto.Medicion.Amp_X)
                    Case Enum_Sentido.Y
                        SubItems(1).Text = AmpToString(_Punto.Medicion.Amp_Y)
                    Case Enum_Sentido.Z
                        SubItems(1).Text = AmpToString(_Punto.Medicion.Amp_Z)
                End Select
            End If
        End Sub
        ''' <summary>
        ''' mils are shown with one decimal. Any other unit is the mils value times 25.4 µm with
        ''' two decimals, so 1 becomes "25.40". The trailing spaces pad the text inside the
        ''' centered column.
        ''' </summary>
        Private Function AmpToString(ByVal Amp As Single) As String
            If _Vista.Unidad = EnumUnidadMedicion.mils Then
                Return Amp.ToString("N1") & "  "
            Else
                Return (Amp * 25.4).ToString("N2") & "  "
            End If
        End Function

    End Class

    ''' <summary>
    ''' Compares rows by point number first. For equal numbers the X row comes first and the Z row
    ''' last: with Med1 = Y and Med2 = Z, the third test returns -1, so Y sorts before Z.
    ''' </summary>
    Private Class LVIComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim Med1 As LviMed, Med2 As LviMed
            Med1 = CType(x, LviMed)
            Med2 = CType(y, LviMed)
            If Med1.Punto.Punto.Numero = Med2.Punto.Punto.Numero Then
                If Med1.Sentido = LviMed.Enum_Sentido.X Then Return -1
                If Med1.Sentido = LviMed.Enum_Sentido.Z Then Return 1
                If Med2.Sentido = LviMed.Enum_Sentido.Z Then Return -1
                If Med2.Sentido = LviMed.Enum_Sentido.X Then Return 1
            ElseIf Med1.Punto.Punto.Numero > Med2.Punto.Punto.Numero Then
                Return 1
            Else
                Return -1
            End If
            ' Reached only when both rows have the same number and both are Y, which makes them
            ' equal.
            Return 0
        End Function
    End Class


    ''' <summary>
    ''' The placeholder is hidden while the list is open so it cannot be picked next to real
    ''' measurements.
    ''' </summary>
    Private Sub CB_Mediciones_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Mediciones.DropDown
        If CB_Mediciones.Items.Contains(MedicionFantasma) Then
            CB_Mediciones.Items.Remove(MedicionFantasma)
        End If
    End Sub

    ''' <summary>
    ''' If closing leaves the combo empty, the placeholder goes back in so the box is never blank.
    ''' </summary>
    Private Sub CB_Mediciones_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Mediciones.DropDownClosed
        If CB_Mediciones.Items.Count = 0 Then
            CB_Mediciones.Items.Add(MedicionFantasma)
            CB_Mediciones.SelectedItem = MedicionFantasma
        End If
    End Sub

    ''' <summary>
    ''' Choosing the placeholder clears the figure's measurement; choosing any other item selects
    ''' that measurement, and every row then updates through OnMedicionChangePri.
    ''' </summary>
    Private Sub CB_Mediciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Mediciones.SelectedIndexChanged
        If CB_Mediciones.SelectedItem Is MedicionFantasma Then
            Figura.MedicionSeleccionada = Nothing
        Else
            Figura.MedicionSeleccionada = CType(CB_Mediciones.SelectedItem, MedicionODS)
        End If
    End Sub

    ''' <summary>
    ''' Sorting and the sorter are removed while rows are added in bulk, so no insert triggers a
    ''' sort. Reassigning the sorter afterwards restores the number/axis order in one pass.
    ''' </summary>
    Private Sub _Figura_OnAgregandoMuchosPuntos(ByVal Puntos As ColeccionDePuntosPantalla) Handles _Figura.OnAgregandoMuchosPuntos
        LV_Mediciones.BeginUpdate()
        LV_Mediciones.Sorting = SortOrder.None
        LV_Mediciones.ListViewItemSorter = Nothing
        Dim LviP As LviPunto
        For Each P As ClsPuntoPantalla In Puntos
            LviP = New LviPunto(P, LV_Mediciones, Figura, False, False)
            ColPuntosLvi.Add(LviP)
        Next
        LV_Mediciones.ListViewItemSorter = New LVIComparer()
        LV_Mediciones.EndUpdate()
    End Sub

    ''' <summary>
    ''' Begins an update that OnStopConfigurandoMediciones ends, so the two events must come in
    ''' pairs.
    ''' </summary>
    Private Sub _Figura_OnStartConfigurandoMediciones() Handles _Figura.OnStartConfigurandoMediciones
        LV_Mediciones.BeginUpdate()
        LV_Mediciones.Sorting = SortOrder.None
        LV_Mediciones.ListViewItemSorter = Nothing
    End Sub
    Private Sub _Figura_OnStopConfigurandoMediciones() Handles _Figura.OnStopConfigurandoMediciones
        LV_Mediciones.ListViewItemSorter = New LVIComparer()
        LV_Mediciones.EndUpdate()
    End Sub

    ''' <summary>
    ''' Selecting a row makes its point the figure's only selected point and then its
    ''' PuntoSeleccionado. Any exception raised by the figure while doing so is swallowed.
    ''' </summary>
    Private Sub LV_Mediciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV_Mediciones.SelectedIndexChanged
        If LV_Mediciones.SelectedItems.Count > 0 Then
            If LV_Mediciones.SelectedItems(0) Is Nothing = False Then
                Try
                    Figura.PuntosSeleccionados.Clear()
                    Figura.PuntosSeleccionados.Add(CType(LV_Mediciones.SelectedItems(0), LviMed).Punto)
                    Figura.PuntoSeleccionado = CType(LV_Mediciones.SelectedItems(0), LviMed).Punto
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

#Region "Vista"
    ''' <summary>
    ''' Returns early during the panel's own camera edits so the boxes being typed in are not
    ''' rewritten. Negative angles from the view are shown as 0.
    ''' </summary>
    Private Sub CargarVista()
        If ModificandoValores Then Exit Sub
        CargandoValores = True
        NUD_Centro_X.Value = CDec(Figura.Vista.CamaraX)
        NUD_Centro_Y.Value = CDec(Figura.Vista.CamaraY)
        NUD_Centro_Z.Value = CDec(Figura.Vista.CamaraZ)
        NUD_RotXY.Value = CDec(Math.Max(0.0F, Figura.Vista.AnguloTita))
        NUD_RotZ.Value = CDec(Math.Max(0.0F, Figura.Vista.AnguloPhi))
        CargarZoomEstatico()
        CargarZoomDinamico()
        CargandoValores = False
    End Sub

    Private Sub CargarZoomEstatico()
        ' The static zoom slider is log10(zoom)/4*100, so zoom 1 to 10000 maps to 0 to 100. For
        ' example, zoom 100 gives 50.
        TB_EstX.Value = CInt((((Math.Log10(Figura.Vista.ZoomX)) / 4)) * 100)
        TB_EstY.Value = CInt((((Math.Log10(Figura.Vista.ZoomY)) / 4)) * 100)
        TB_EstZ.Value = CInt((((Math.Log10(Figura.Vista.ZoomZ)) / 4)) * 100)
    End Sub
    Private Sub CargarZoomDinamico()
        ' The dynamic slider is (log10(zoom)+3)/7*100, so 0.001 to 10000 maps to 0 to 100. For
        ' example, zoom 1 gives CInt(42.86) = 43.
        TB_DinX.Value = CInt((((Math.Log10(Figura.Vista.ZoomDinamicoX) + 3) / 7)) * 100)
        TB_DinY.Value = CInt((((Math.Log10(Figura.Vista.ZoomDinamicoY) + 3) / 7)) * 100)
        TB_DinZ.Value = CInt((((Math.Log10(Figura.Vista.ZoomDinamicoZ) + 3) / 7)) * 100)
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and reads the typed text, not Value. Text that is not a number
    ''' throws and is swallowed; the boxes read before it still apply. A rotation outside 0..360
    ''' keeps the view's angle.
    ''' </summary>
    Private Sub ValidatingCamara(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_RotZ.TextChanged, NUD_RotXY.TextChanged, NUD_Centro_Z.TextChanged, NUD_Centro_Y.TextChanged, NUD_Centro_X.TextChanged
        If CargandoValores Then Exit Sub
        Dim Phi As Single, Tita As Single
        Try
            ' Stops CargarVista from running while the view changes made below are being applied.
            ModificandoValores = True
            ' BeginUpdate/EndUpdate batch the camera and angle changes into one view update. The
            ' Catch branch ends the update too, so a parse error does not leave it open.
            Figura.Vista.BeginUpdate()
            ' Both angles start from the view's current values, so an out-of-range box keeps its
            ' old angle while SetEjes still receives a pair.
            Phi = Figura.Vista.AnguloPhi
            Tita = Figura.Vista.AnguloTita
            If (CType(NUD_Centro_X.Text, Single) >= NUD_Centro_X.Minimum) And (CType(NUD_Centro_X.Text, Single) <= NUD_Centro_X.Maximum) Then
                Figura.Vista.CamaraX = CType(NUD_Centro_X.Text, Single)
            End If
            If (CType(NUD_Centro_Y.Text, Single) >= NUD_Centro_Y.Minimum) And (CType(NUD_Centro_Y.Text, Single) <= NUD_Centro_Y.Maximum) Then
                Figura.Vista.CamaraY = CType(NUD_Centro_Y.Text, Single)
            End If
            If (CType(NUD_Centro_Z.Text, Single) >= NUD_Centro_Z.Minimum) And (CType(NUD_Centro_Z.Text, Single) <= NUD_Centro_Z.Maximum) Then
                Figura.Vista.CamaraZ = CType(NUD_Centro_Z.Text, Single)
            End If
            If (CType(NUD_RotXY.Text, Single) >= NUD_RotXY.Minimum) And (CType(NUD_RotXY.Text, Single) <= NUD_RotXY.Maximum) Then Tita = CType(NUD_RotXY.Text, Single)
            If (CType(NUD_RotZ.Text, Single) >= NUD_RotZ.Minimum) And (CType(NUD_RotZ.Text, Single) <= NUD_RotZ.Maximum) Then Phi = CType(NUD_RotZ.Text, Single)
            Figura.Vista.SetEjes(Tita, Phi)
            Figura.Vista.EndUpdate()
            ModificandoValores = False
        Catch ex As Exception
            If Figura IsNot Nothing Then Figura.Vista.EndUpdate()
            ModificandoValores = False
        End Try
    End Sub

    Private Sub NUD_Centro_X_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Centro_Z.LostFocus, NUD_Centro_Y.LostFocus, NUD_Centro_X.LostFocus, NUD_RotZ.LostFocus, NUD_RotXY.LostFocus
        NUD_Centro_X.Value = NUD_Centro_X.Value
        NUD_Centro_Y.Value = NUD_Centro_Y.Value
        NUD_Centro_Z.Value = NUD_Centro_Z.Value
        NUD_RotXY.Value = NUD_RotXY.Value
        NUD_RotZ.Value = NUD_RotZ.Value
    End Sub

    ''' <summary>
    ''' Gives focus to the slider under the mouse so the wheel moves the slider being pointed at.
    ''' </summary>
    Private Sub TB_EstX_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstZ.MouseEnter, TB_EstY.MouseEnter, TB_EstX.MouseEnter
        CType(sender, TrackBar).Focus()
    End Sub

    Private Sub TB_EstX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstX.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        ' Inverse of CargarZoomEstatico: 10^(4v/100), clamped to 1 to 10000, so v = 50 gives zoom
        ' 100.
        NuevoZoom = CSng(Math.Min(Math.Max((10 ^ (((4 * TB_EstX.Value) / 100))), 1), 10000))
        ' Factor is the new zoom divided by the old one. With the aspect ratio locked, the other axes
        ' are multiplied by it, so ZoomX 10→100 turns ZoomY 5 into 50. Clamping at 1 or 10000 can
        ' still break the ratio.
        Factor = NuevoZoom / Figura.Vista.ZoomX 'ZoomAnterior
        Figura.Vista.ZoomX = NuevoZoom
        If CB_AspectoEstatico.Checked Then
            Figura.Vista.ZoomY = Math.Min(Math.Max((Figura.Vista.ZoomY * Factor), 1), 10000)
            Figura.Vista.ZoomZ = Math.Min(Math.Max((Figura.Vista.ZoomZ * Factor), 1), 10000)
        End If
        Figura.Vista.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same as the X slider with the axes' roles swapped: Y is set and X and Z follow when the
    ''' aspect is locked.
    ''' </summary>
    Private Sub TB_EstY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstY.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        NuevoZoom = CSng(Math.Min(Math.Max((10 ^ (((4 * TB_EstY.Value) / 100))), 1), 10000))
        Factor = NuevoZoom / Figura.Vista.ZoomY 'ZoomAnterior
        Figura.Vista.ZoomY = NuevoZoom
        If CB_AspectoEstatico.Checked Then
            Figura.Vista.ZoomX = Math.Min(Math.Max((Figura.Vista.ZoomX * Factor), 1), 10000)
            Figura.Vista.ZoomZ = Math.Min(Math.Max((Figura.Vista.ZoomZ * Factor), 1), 10000)
        End If
        Figura.Vista.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same scheme again: Z is set and Y and X follow when the aspect is locked.
    ''' </summary>
    Private Sub TB_EstZ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_EstZ.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        NuevoZoom = CSng(Math.Min(Math.Max((10 ^ (((4 * TB_EstZ.Value) / 100))), 1), 10000))
        Factor = NuevoZoom / Figura.Vista.ZoomZ 'ZoomAnterior
        Figura.Vista.ZoomZ = NuevoZoom
        If CB_AspectoEstatico.Checked Then
            Figura.Vista.ZoomY = Math.Min(Math.Max((Figura.Vista.ZoomY * Factor), 1), 10000)
            Figura.Vista.ZoomX = Math.Min(Math.Max((Figura.Vista.ZoomX * Factor), 1), 10000)
        End If
        Figura.Vista.EndUpdate()
    End Sub

    Private Sub TB_Din_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinZ.MouseEnter, TB_DinY.MouseEnter, TB_DinX.MouseEnter
        CType(sender, TrackBar).Focus()
    End Sub

    Private Sub TB_DinX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinX.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        ' Inverse of CargarZoomDinamico: 0.001*10^(7v/100). v = 0 gives 0.001, v = 100 gives
        ' 10000, and v = 43 gives about 1.02.
        NuevoZoom = CSng(Math.Min(Math.Max(0.001 * ((10 ^ (((7 * TB_DinX.Value) / 100)))), 0.001), 10000))
        Factor = NuevoZoom / Figura.Vista.ZoomDinamicoX 'ZoomAnterior
        Figura.Vista.ZoomDinamicoX = NuevoZoom
        ' With a locked dynamic aspect, the other two axes are scaled by the same factor. Clamping
        ' to 0.001 to 10000 can still break the ratio at either end.
        If CB_AspectoDinamico.Checked Then
            Figura.Vista.ZoomDinamicoY = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoY * Factor), 0.001), 10000))
            Figura.Vista.ZoomDinamicoZ = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoZ * Factor), 0.001), 10000))
        End If
        Figura.Vista.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same as the X dynamic slider with Y leading and X and Z following.
    ''' </summary>
    Private Sub TB_DinY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinY.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        NuevoZoom = CSng(Math.Min(Math.Max(0.001 * ((10 ^ (((7 * TB_DinY.Value) / 100)))), 0.001), 10000))
        Factor = NuevoZoom / Figura.Vista.ZoomDinamicoY 'ZoomAnterior
        Figura.Vista.ZoomDinamicoY = NuevoZoom
        If CB_AspectoDinamico.Checked Then
            Figura.Vista.ZoomDinamicoX = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoX * Factor), 0.001), 10000))
            Figura.Vista.ZoomDinamicoZ = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoZ * Factor), 0.001), 10000))
        End If
        Figura.Vista.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same again with Z leading and X and Y following.
    ''' </summary>
    Private Sub TB_DinZ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DinZ.ValueChanged
        If CargandoValores Then Exit Sub
        Figura.Vista.BeginUpdate()
        Dim Factor As Single, NuevoZoom As Single
        NuevoZoom = CSng(Math.Min(Math.Max(0.001 * ((10 ^ (((7 * TB_DinZ.Value) / 100)))), 0.001), 10000))
        Factor = NuevoZoom / Figura.Vista.ZoomDinamicoZ 'ZoomAnterior
        Figura.Vista.ZoomDinamicoZ = NuevoZoom
        If CB_AspectoDinamico.Checked Then
            Figura.Vista.ZoomDinamicoX = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoX * Factor), 0.001), 10000))
            Figura.Vista.ZoomDinamicoY = (Math.Min(Math.Max((Figura.Vista.ZoomDinamicoY * Factor), 0.001), 10000))
        End If
        Figura.Vista.EndUpdate()
    End Sub

    Private Sub B_VistaYX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_VistaYX.Click
        Figura.SetVistaYX()
    End Sub

    Private Sub B_VistaZY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_VistaZY.Click
        Figura.SetVistaZY()
    End Sub

    Private Sub B_VistaZX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_VistaZX.Click
        Figura.SetVistaZX()
    End Sub

    ''' <summary>
    ''' A background image forces the static aspect lock on and disables its checkbox. Without an
    ''' image the box is enabled again and keeps whatever state it had.
    ''' </summary>
    Private Sub _Vista_OnImagenFondoChanges(ByVal HayImagen As Boolean) Handles _Vista.OnImagenFondoChanges
        If HayImagen Then
            CB_AspectoEstatico.Checked = True
        End If
        CB_AspectoEstatico.Enabled = HayImagen = False

    End Sub

#End Region

    ''' <summary>
    ''' The point shown in the editor. Because it is WithEvents, reassigning it moves the number,
    ''' position and sign handlers to the new point.
    ''' </summary>
    Private WithEvents PuntoP As ClsPuntoPantalla
    ''' <summary>
    ''' Returns early during the panel's own coordinate edits. Otherwise it fills the editor with
    ''' CargandoValores set, so the checkbox and box handlers do not write back. Nothing clears
    ''' every field and disables the tab.
    ''' </summary>
    Public Sub CargarDatosPunto()
        If ModificandoValores Then Exit Sub
        CargandoValores = True
        TP_Puntos.SuspendLayout()
        If PuntoP Is Nothing Then
            TP_Puntos.Enabled = False
            L_Punto_Num.Text = " "
            NUD_Punto_Coor_X.Value = 0
            NUD_Punto_Coor_Y.Value = 0
            NUD_Punto_Coor_Z.Value = 0
            CB_X_Neg.Checked = False
            CB_X_Pos.Checked = False
            CB_Y_Neg.Checked = False
            CB_Y_Pos.Checked = False
            CB_Z_Neg.Checked = False
            CB_Z_Pos.Checked = False
        Else
            L_Punto_Num.Text = PuntoP.Punto.Numero.ToString
            NUD_Punto_Coor_X.Value = CType(PuntoP.Punto.X, Decimal)
            NUD_Punto_Coor_Y.Value = CType(PuntoP.Punto.Y, Decimal)
            NUD_Punto_Coor_Z.Value = CType(PuntoP.Punto.Z, Decimal)
            ' The sign checkboxes for an axis show its sign only when that axis has a measurement;
            ' otherwise both stay unchecked.
            If PuntoP.Punto.HayMedX Then
                CB_X_Neg.Checked = Figura.PuntoSeleccionado.Punto.SentidoX = -1
                CB_X_Pos.Checked = Figura.PuntoSeleccionado.Punto.SentidoX = 1
            Else
                CB_X_Neg.Checked = False
                CB_X_Pos.Checked = False
            End If
            If PuntoP.Punto.HayMedY Then
                CB_Y_Neg.Checked = PuntoP.Punto.SentidoY = -1
                CB_Y_Pos.Checked = PuntoP.Punto.SentidoY = 1
            Else
                CB_Y_Neg.Checked = False
                CB_Y_Pos.Checked = False
            End If
            If PuntoP.Punto.HayMedZ Then
                CB_Z_Neg.Checked = PuntoP.Punto.SentidoZ = -1
                CB_Z_Pos.Checked = PuntoP.Punto.SentidoZ = 1
            Else
                CB_Z_Neg.Checked = False
                CB_Z_Pos.Checked = False
            End If
            TP_Puntos.Enabled = True
        End If
        TP_Puntos.ResumeLayout()
        CargandoValores = False
    End Sub

    Private Sub B_Anterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Anterior.Click
        Figura.SeleccionarPuntoAnterior()
    End Sub

    Private Sub B_Siguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Siguiente.Click
        Figura.SeleccionarPuntoSiguiente()
    End Sub
    ''' <summary>
    ''' The two checkboxes of an axis act as a three-state choice: positive (1), negative (-1) or
    ''' off, where S stays 0 and the first argument is False. Checking Neg while Pos is checked
    ''' unchecks Pos, which fires Pos's handler with (True, -1) before this handler sends (True, -1)
    ''' again.
    ''' </summary>
    Private Sub CB_X_Neg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_X_Neg.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_X_Neg.Checked Then CB_X_Pos.Checked = False
        Dim S As Single
        If CB_X_Pos.Checked Then S = 1.0
        If CB_X_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoX((CB_X_Neg.Checked Or CB_X_Pos.Checked), S)
    End Sub

    ''' <summary>
    ''' The mirror of the Neg handler: checking Pos unchecks Neg, and unchecking both sends (False,
    ''' 0).
    ''' </summary>
    Private Sub CB_X_Pos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_X_Pos.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_X_Pos.Checked Then CB_X_Neg.Checked = False
        Dim S As Single
        If CB_X_Pos.Checked Then S = 1.0
        If CB_X_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoX((CB_X_Neg.Checked Or CB_X_Pos.Checked), S)

    End Sub

    ''' <summary>
    ''' Same three-state logic for Y.
    ''' </summary>
    Private Sub CB_Y_Neg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Y_Neg.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_Y_Neg.Checked Then CB_Y_Pos.Checked = False
        Dim S As Single
        If CB_Y_Pos.Checked Then S = 1.0
        If CB_Y_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoY((CB_Y_Neg.Checked Or CB_Y_Pos.Checked), S)

    End Sub
    Private Sub CB_Y_Pos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Y_Pos.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_Y_Pos.Checked Then CB_Y_Neg.Checked = False
        Dim S As Single
        If CB_Y_Pos.Checked Then S = 1.0
        If CB_Y_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoY((CB_Y_Neg.Checked Or CB_Y_Pos.Checked), S)

    End Sub

    ''' <summary>
    ''' Same three-state logic for Z.
    ''' </summary>
    Private Sub CB_Z_Neg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Z_Neg.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_Z_Neg.Checked Then CB_Z_Pos.Checked = False
        Dim S As Single
        If CB_Z_Pos.Checked Then S = 1.0
        If CB_Z_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoZ((CB_Z_Neg.Checked Or CB_Z_Pos.Checked), S)

    End Sub
    Private Sub CB_Z_Pos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Z_Pos.CheckedChanged
        If CargandoValores Then Exit Sub
        If CB_Z_Pos.Checked Then CB_Z_Neg.Checked = False
        Dim S As Single
        If CB_Z_Pos.Checked Then S = 1.0
        If CB_Z_Neg.Checked Then S = -1.0
        PuntoP.Punto.SetSentidoZ((CB_Z_Neg.Checked Or CB_Z_Pos.Checked), S)

    End Sub
    ''' <summary>
    ''' Reads all three boxes on every keystroke. Any unparsable text throws before the writes, so
    ''' the point is left unchanged.
    ''' </summary>
    Private Sub ValidatingCoordenadas(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Punto_Coor_Z.TextChanged, NUD_Punto_Coor_Y.TextChanged, NUD_Punto_Coor_X.TextChanged
        If CargandoValores Or PuntoP Is Nothing Then Exit Sub
        Dim X As Single, Y As Single, Z As Single
        Try
            If (CType(NUD_Punto_Coor_X.Text, Single) > NUD_Punto_Coor_X.Minimum) And (CType(NUD_Punto_Coor_X.Text, Single) < NUD_Punto_Coor_X.Maximum) Then
                X = CType(NUD_Punto_Coor_X.Text, Single)
            End If
            If (CType(NUD_Punto_Coor_Y.Text, Single) > NUD_Punto_Coor_Y.Minimum) And (CType(NUD_Punto_Coor_Y.Text, Single) < NUD_Punto_Coor_Y.Maximum) Then
                Y = CType(NUD_Punto_Coor_Y.Text, Single)
            End If
            If (CType(NUD_Punto_Coor_Z.Text, Single) > NUD_Punto_Coor_Z.Minimum) And (CType(NUD_Punto_Coor_Z.Text, Single) < NUD_Punto_Coor_Z.Maximum) Then
                Z = CType(NUD_Punto_Coor_Z.Text, Single)
            End If
            ' Stops CargarDatosPunto, triggered by the position change, from rewriting the boxes
            ' while the user types.
            ModificandoValores = True
            PuntoP.Punto.X = X
            PuntoP.Punto.Y = Y
            PuntoP.Punto.Z = Z
            ModificandoValores = False
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Any change to the edited point's number, position or sign reloads the whole editor.
    ''' </summary>
    Private Sub PuntoP_OnNumeroChange(ByVal PP As ClsPuntoPantalla) Handles PuntoP.OnNumeroChange
        CargarDatosPunto()
    End Sub
    Private Sub PuntoP_OnPositionChange(ByVal PP As ClsPuntoPantalla) Handles PuntoP.OnPositionChange
        CargarDatosPunto()
    End Sub
    Private Sub PuntoP_OnSentidoChange(ByVal PP As ClsPuntoPantalla) Handles PuntoP.OnSentidoChange
        CargarDatosPunto()
    End Sub

    ''' <summary>
    ''' Opens the renumbering dialog with the current number and the figure's points. Assigning the
    ''' result raises OnNumeroChange, which re-sorts the rows and reloads this editor.
    ''' </summary>
    Private Sub B_CambiarPunto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_CambiarPunto.Click
        Dim NumeroAnterior As Integer, F As FormCambiarNumeroDePunto
        NumeroAnterior = PuntoP.Punto.Numero
        F = New FormCambiarNumeroDePunto
        F.Puntos = Figura.Puntos
        F.Numero = NumeroAnterior
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            PuntoP.Punto.Numero = F.Numero
        End If
    End Sub
#Region "Habilitación Edición"
    ''' <summary>
    ''' Enables or disables the whole point editor tab; CargarDatosPunto also sets it whenever the
    ''' selected point changes.
    ''' </summary>
    Public Property EdicionHabilitada() As Boolean
        Get
            Return TP_Puntos.Enabled
        End Get
        Set(ByVal value As Boolean)
            TP_Puntos.Enabled = value
        End Set
    End Property
#End Region

#Region "Variables Propias del Usuario"
    ''' <summary>
    ''' Created with a default figure so the event handlers already have a target before the Figura
    ''' property is assigned.
    ''' </summary>
    Private WithEvents _Figura As New FiguraODSPresentacion
    Private WithEvents _Vista As ConfigVista
    ''' <summary>
    ''' Assigning a figure rebinds the view events, loads the camera controls, picks up the current
    ''' point and titles the amplitude column, for example "Amp [mils]".
    ''' </summary>
    Friend Property Figura() As FiguraODSPresentacion
        Get
            Return _Figura
        End Get
        Set(ByVal value As FiguraODSPresentacion)
            _Figura = value
            _Vista = value.Vista
            CargarVista()
            PuntoP = value.PuntoSeleccionado
            LV_Mediciones.Columns(1).Text = "Amp [" & Figura.Vista.Unidad.ToString & "]"
        End Set
    End Property

#Region "Abrir Archivo Nuevo"
    ''' <summary>
    ''' True between OnStartReading and OnFinishReadingPri. Per-item add events are ignored during
    ''' that time, and everything is built at the finish.
    ''' </summary>
    Dim AbriendoArchivo As Boolean
    ''' <summary>
    ''' Builds the combo and every row in one pass, then ends the updates that OnStartReading began,
    ''' so the two events must come in pairs. The rows are added unsorted and the sorter is attached
    ''' once at the end.
    ''' </summary>
    Private Sub _Figura_OnFinishReadingPri() Handles _Figura.OnFinishReadingPri
        CargarMediciones()
        LV_Mediciones.Sorting = SortOrder.None

        Dim LviP As LviPunto
        For Each P As ClsPuntoPantalla In Figura.PuntosPantalla
            LviP = New LviPunto(P, LV_Mediciones, Figura, False, False)
            ColPuntosLvi.Add(LviP)
        Next
        LV_Mediciones.ListViewItemSorter = New LVIComparer()
        CB_Mediciones.Enabled = True
        LV_Mediciones.EndUpdate()
        CB_Mediciones.EndUpdate()
        AbriendoArchivo = False
    End Sub
    ''' <summary>
    ''' The first real measurement replaces the placeholder. It becomes the selection only when the
    ''' figure has none selected.
    ''' </summary>
    Private Sub _Figura_OnMedicionAgregada(ByVal Medicion As MedicionODS) Handles _Figura.OnMedicionAgregada
        If AbriendoArchivo Then Exit Sub
        If CB_Mediciones.Items.Contains(MedicionFantasma) Then
            CB_Mediciones.Items.Clear()
        End If
        CB_Mediciones.Items.Add(Medicion)

        If Figura.MedicionSeleccionada Is Nothing Then
            CB_Mediciones.SelectedItem = Medicion
        End If
        CB_Mediciones.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills the combo from the figure and selects the first measurement, or shows the placeholder
    ''' when there are none.
    ''' </summary>
    Private Sub CargarMediciones()
        Dim M As MedicionODS
        CB_Mediciones.Items.Clear()
        For Each M In Figura.MedicionesODS
            CB_Mediciones.Items.Add(M)
        Next
        If Figura.MedicionesODS.Count > 0 Then
            CB_Mediciones.SelectedItem = Figura.MedicionesODS(0)
        Else
            CB_Mediciones.Items.Add(MedicionFantasma)
            CB_Mediciones.SelectedItem = MedicionFantasma
        End If
    End Sub

    ''' <summary>
    ''' If the removed measurement was the selected one, the selection moves to the first remaining
    ''' item, or to the placeholder when none remain.
    ''' </summary>
    Private Sub _Figura_OnMedicionEliminada(ByVal Medicion As MedicionODS) Handles _Figura.OnMedicionEliminada
        If CB_Mediciones.Items.Contains(Medicion) Then
            Dim EraSeleccionada As Boolean = Figura.MedicionSeleccionada Is Medicion
            CB_Mediciones.Items.Remove(Medicion)
            If EraSeleccionada Then
                If CB_Mediciones.Items.Count > 0 Then
                    CB_Mediciones.SelectedItem = CB_Mediciones.Items(0)
                Else
                    CB_Mediciones.Items.Add(MedicionFantasma)
                    CB_Mediciones.SelectedItem = MedicionFantasma
                End If
            End If
        End If
    End Sub

    Private Sub _Figura_OnMedicionesCleared() Handles _Figura.OnMedicionesCleared
        CB_Mediciones.Items.Clear()
        CB_Mediciones.Items.Add(MedicionFantasma)
        CB_Mediciones.SelectedItem = MedicionFantasma
    End Sub

    ''' <summary>
    ''' Shows the short date followed by the time as "HH:mm hs.", and the CPM with its unit. No
    ''' measurement clears both labels.
    ''' </summary>
    Private Sub Figura_OnMedicionSeleccionadaChanges() Handles _Figura.OnMedicionSeleccionadaChanges
        If Figura.MedicionSeleccionada Is Nothing Then
            L_Fecha.Text = ""
            L_CPM.Text = ""
        Else
            L_Fecha.Text = Figura.MedicionSeleccionada.Fecha.ToShortDateString & "  " & _
                             Figura.MedicionSeleccionada.Fecha.ToString("HH:mm") & " hs."
            L_CPM.Text = Figura.MedicionSeleccionada.CPM.ToString & " CPM"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the item list so the combo redraws the changed names, then restores the figure's
    ''' selection.
    ''' </summary>
    Private Sub _Figura_OnNombreMedicionChanges() Handles _Figura.OnNombreMedicionChanges
        CB_Mediciones.BeginUpdate()
        CB_Mediciones.Items.Clear()
        Dim M As MedicionODS
        For Each M In Figura.MedicionesODS
            CB_Mediciones.Items.Add(M)
        Next
        If Figura.MedicionSeleccionada Is Nothing Then
        Else
            CB_Mediciones.SelectedItem = Figura.MedicionSeleccionada
        End If
        CB_Mediciones.EndUpdate()
    End Sub

    ''' <summary>
    ''' Ignored while a file is being read. Otherwise the new point's rows are added and sorted into
    ''' place immediately.
    ''' </summary>
    Private Sub _Figura_OnPuntoAdded(ByVal PuntoPantalla As ClsPuntoPantalla) Handles _Figura.OnPuntoAdded
        If AbriendoArchivo Then Exit Sub
        Dim LVI As LviPunto
        LVI = New LviPunto(PuntoPantalla, LV_Mediciones, Figura, True, True)
        ColPuntosLvi.Add(LVI)
    End Sub

    ''' <summary>
    ''' Finds the wrapper by reference. A point with no wrapper is ignored.
    ''' </summary>
    Private Sub _Figura_OnPuntoRemoved(ByVal PuntoPantalla As ClsPuntoPantalla) Handles _Figura.OnPuntoRemoved
        Dim LVI As LviPunto = Nothing
        For Each L As LviPunto In ColPuntosLvi
            If L.PuntoPantalla Is PuntoPantalla Then
                LVI = L
                Exit For
            End If
        Next
        If LVI Is Nothing Then Exit Sub
        LVI.Delete()
        ColPuntosLvi.Remove(LVI)
        LVI = Nothing
    End Sub

    ''' <summary>
    ''' The list is emptied first, so Delete finds no rows to remove but still detaches each
    ''' wrapper's handlers before the collection is cleared.
    ''' </summary>
    Private Sub _Figura_OnPuntosCleared() Handles _Figura.OnPuntosCleared
        LV_Mediciones.Items.Clear()
        Dim L As LviPunto

        For Each L In ColPuntosLvi
            L.Delete()

        Next
        ColPuntosLvi.Clear()
    End Sub

    ''' <summary>
    ''' Rebinding PuntoP moves the editor's point handlers to the new selection before it reloads.
    ''' </summary>
    Private Sub _Figura_OnPuntoSeleccionadoChanges() Handles _Figura.OnPuntoSeleccionadoChanges
        PuntoP = Figura.PuntoSeleccionado
        CargarDatosPunto()

    End Sub

    ''' <summary>
    ''' Locks the combo and suspends both controls' drawing until OnFinishReadingPri.
    ''' </summary>
    Private Sub _Figura_OnStartReading() Handles _Figura.OnStartReading
        CB_Mediciones.Enabled = False
        LV_Mediciones.BeginUpdate()
        CB_Mediciones.BeginUpdate()
        AbriendoArchivo = True
    End Sub

    ''' <summary>
    ''' Keeps the amplitude column title in step with the view's unit.
    ''' </summary>
    Private Sub Figura_OnUnidadChanges() Handles _Figura.OnUnidadChanges
        LV_Mediciones.Columns(1).Text = "Amp [" & Figura.Vista.Unidad.ToString & "]"
    End Sub

    Private Sub Figura_OnVariablesDibujoChanges() Handles _Figura.OnVariablesDibujoChanges
        CargarVista()
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Clears the flag set in New, so user edits reach the model only from this point on.
    ''' </summary>
    Private Sub PanelAnimador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargandoValores = False
    End Sub
End Class
