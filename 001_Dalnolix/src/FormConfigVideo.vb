''' <summary>
''' A form for video settings that reports its choices through read-only properties: whether each of
''' three boxes (upper, middle, lower) is on, which view each box shows, and the output resolution.
''' Each property reads the controls' current state every time it is queried and stores nothing. The
''' checkbox handlers keep each box's panel enabled or disabled, and coloured to match, in step with
''' its checkbox.
''' </summary>
Public Class FormConfigVideo

#Region " FIELDS "

    ''' <summary>
    ''' The view a box can show: the ZX, ZY or YX pair, or Imagen. Because ZX is first, it is the
    ''' enum's default value of 0.
    ''' </summary>
    Friend Enum EnumVistaRecuadro
        ZX
        ZY
        YX
        Imagen
    End Enum

#End Region

#Region " PROPIEDADES "

    Public ReadOnly Property RecuadroSuperiorValido() As Boolean
        Get
            Return CB_Superior.Checked
        End Get
    End Property

    Public ReadOnly Property RecuadroMedioValido() As Boolean
        Get
            Return CB_Medio.Checked
        End Get
    End Property

    Public ReadOnly Property RecuadroInferiorValido() As Boolean
        Get
            Return CB_Inferior.Checked
        End Get
    End Property

    ''' <summary>
    ''' The radio buttons are tested in the order Imagen, YX, ZX, ZY, and the first checked one
    ''' wins. If none is checked, the getter ends without a Return and yields the default, ZX.
    ''' </summary>
    Friend ReadOnly Property VistaRecuadroSuperior() As EnumVistaRecuadro
        Get
            If RB_Sup_Img.Checked Then Return EnumVistaRecuadro.Imagen
            If RB_Sup_YX.Checked Then Return EnumVistaRecuadro.YX
            If RB_Sup_ZX.Checked Then Return EnumVistaRecuadro.ZX
            If RB_Sup_ZY.Checked Then Return EnumVistaRecuadro.ZY
        End Get
    End Property

    ''' <summary>
    ''' Follows the same order and the same no-selection result (ZX) as the upper box.
    ''' </summary>
    Friend ReadOnly Property VistaRecuadroMedio() As EnumVistaRecuadro
        Get
            If RB_Med_Img.Checked Then Return EnumVistaRecuadro.Imagen
            If RB_Med_YX.Checked Then Return EnumVistaRecuadro.YX
            If RB_Med_ZX.Checked Then Return EnumVistaRecuadro.ZX
            If RB_Med_ZY.Checked Then Return EnumVistaRecuadro.ZY
        End Get
    End Property

    ''' <summary>
    ''' Follows the same order and the same no-selection result (ZX) as the upper box.
    ''' </summary>
    Friend ReadOnly Property VistaRecuadroInferior() As EnumVistaRecuadro
        Get
            If RB_Inf_Img.Checked Then Return EnumVistaRecuadro.Imagen
            If RB_Inf_YX.Checked Then Return EnumVistaRecuadro.YX
            If RB_Inf_ZX.Checked Then Return EnumVistaRecuadro.ZX
            If RB_Inf_ZY.Checked Then Return EnumVistaRecuadro.ZY
        End Get
    End Property

    ''' <summary>
    ''' If no resolution button is checked, the getter yields a default Size of 0 by 0.
    ''' </summary>
    Friend ReadOnly Property Resolucion() As Size
        Get
            If RB_640x480.Checked Then Return New Size(640, 480)
            If RB_1024x768.Checked Then Return New Size(1024, 768)
            If RB_800x600.Checked Then Return New Size(800, 600)
        End Get
    End Property

#End Region

#Region " PRIVATE METHODS "

    ''' <summary>
    ''' A disabled panel also disables the radio buttons inside it. The white and
    ''' SystemColors.Control backgrounds mark a box as on or off.
    ''' </summary>
    Private Sub CB_Superior_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Superior.CheckedChanged
        P_Superior.Enabled = CB_Superior.Checked

        If P_Superior.Enabled = True Then
            P_Superior.BackColor = Color.White
            CB_Superior.BackColor = Color.White
        Else
            P_Superior.BackColor = SystemColors.Control
            CB_Superior.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the upper-box handler, but for the middle box's panel, P_Intermedio.
    ''' </summary>
    Private Sub CB_Medio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Medio.CheckedChanged
        P_Intermedio.Enabled = CB_Medio.Checked

        If P_Intermedio.Enabled = True Then
            P_Intermedio.BackColor = Color.White
            CB_Medio.BackColor = Color.White
        Else
            P_Intermedio.BackColor = SystemColors.Control
            CB_Medio.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the upper-box handler, for the lower box's panel.
    ''' </summary>
    Private Sub CB_Inferior_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Inferior.CheckedChanged
        P_Inferior.Enabled = CB_Inferior.Checked

        If P_Inferior.Enabled = True Then
            P_Inferior.BackColor = Color.White
            CB_Inferior.BackColor = Color.White
        Else
            P_Inferior.BackColor = SystemColors.Control
            CB_Inferior.BackColor = SystemColors.Control
        End If
    End Sub

#End Region

End Class
