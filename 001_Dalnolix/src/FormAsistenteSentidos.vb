''' <summary>
''' Collects, for each of the X, Y and Z axes, whether the figure should be measured and in which
''' direction. Each axis has a checkbox that enables its group box of direction buttons, and a
''' read-only property turns that checkbox and button state into a Direccion value for the caller to
''' read.
''' </summary>
Public Class FormAsistenteSentidos

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        ' This must run after InitializeComponent, because the label only exists once that call
        ' has built it, and it replaces whatever text the designer gave it.
        Me.L_Nota.Text = "NOTA: El asistente facilita la configuración de la figura asginado las direcciones de medición automáticamente." & ControlChars.NewLine & "Es probable que el usuario deba ajustar manualmente algunas direcciones."

    End Sub

    Public Enum Direccion
        SinMedicion
        Positiva
        Negativa
        Automatica
    End Enum

    Public ReadOnly Property DireccionX() As Direccion
        Get
            ' The checkbox is tested first, so an unchecked axis returns SinMedicion even if a
            ' direction button is still selected; with neither direction button checked,
            ' Automatica is returned.
            If Me.CB_AnalizarX.Checked = False Then Return Direccion.SinMedicion
            If Me.RB_XPos.Checked = True Then Return Direccion.Positiva
            If Me.RB_XNeg.Checked = True Then Return Direccion.Negativa
            Return Direccion.Automatica
        End Get
    End Property

    Public ReadOnly Property DireccionY() As Direccion
        Get
            If Me.CB_AnalizarY.Checked = False Then Return Direccion.SinMedicion
            If Me.RB_YPos.Checked = True Then Return Direccion.Positiva
            If Me.RB_YNeg.Checked = True Then Return Direccion.Negativa
            Return Direccion.Automatica
        End Get
    End Property

    Public ReadOnly Property DireccionZ() As Direccion
        Get
            If Me.CB_AnalizarZ.Checked = False Then Return Direccion.SinMedicion
            If Me.RB_Zpos.Checked = True Then Return Direccion.Positiva
            If Me.RB_ZNeg.Checked = True Then Return Direccion.Negativa
            Return Direccion.Automatica
        End Get
    End Property

    ''' <summary>
    ''' Disabling the group box keeps its button selection, which DireccionX ignores while the
    ''' checkbox is unchecked.
    ''' </summary>
    Private Sub CB_AnalizarX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_AnalizarX.CheckedChanged
        Me.GB_SentidoX.Enabled = Me.CB_AnalizarX.Checked
    End Sub

    Private Sub CB_AnalizarY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_AnalizarY.CheckedChanged
        Me.GB_SentidoY.Enabled = Me.CB_AnalizarY.Checked
    End Sub

    Private Sub CB_AnalizarZ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_AnalizarZ.CheckedChanged
        Me.GB_SentidoZ.Enabled = Me.CB_AnalizarZ.Checked
    End Sub
End Class
