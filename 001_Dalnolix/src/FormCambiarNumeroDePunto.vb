' A dialog for changing a point's number. The caller sets Numero to the current value and Puntos
' to the existing points, shows the form, then reads Numero back. Typed text is normalized to a
' positive whole number when focus or the mouse leaves the box, and again on accept. Accept
' returns OK only for a changed number that no point in Puntos already uses.
Imports Dalnolix.MAINTraqODS.Entity

Public Class FormCambiarNumeroDePunto
    Private NumeroOriginal As Integer
    Private NumeroNuevo As Integer

#Region "Propiedades"
    ''' <summary>
    ''' The getter returns NumeroNuevo, which stays 0 until a normalizing handler runs. The setter
    ''' only records the original and fills the box.
    ''' </summary>
    Public Property Numero() As Integer
        Get
            Return NumeroNuevo
        End Get
        Set(ByVal value As Integer)
            NumeroOriginal = value
            TB_Numero.Text = value.ToString
        End Set
    End Property
    Private _Puntos As MAINTraqODS.Entity.ColeccionDePuntos
    Public Property Puntos() As MAINTraqODS.Entity.ColeccionDePuntos
        Get
            Return _Puntos
        End Get
        Set(ByVal value As MAINTraqODS.Entity.ColeccionDePuntos)
            _Puntos = value
        End Set
    End Property
#End Region

#Region "Sucesos"
    Private Sub TB_Numero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Numero.LostFocus
        ' Val takes the leading number, so "-3.6" gives 3.6, rounded to 4 on assignment, and "abc"
        ' gives 0, raised to 1.
        NumeroNuevo = Math.Min(Math.Max(Math.Abs(Val(TB_Numero.Text)), 1), Integer.MaxValue)
        TB_Numero.Text = NumeroNuevo.ToString
    End Sub

    Private Sub B_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Aceptar.Click
        NumeroNuevo = Math.Min(Math.Max(Math.Abs(Val(TB_Numero.Text)), 1), Integer.MaxValue)
        TB_Numero.Text = NumeroNuevo.ToString

        ' An unchanged number closes with Cancel, so the caller makes no edit.
        If NumeroNuevo = NumeroOriginal Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Dim p As Punto
            For Each p In Puntos
                If p.Numero = NumeroNuevo Then
                    ' Answering Yes leaves the dialog open for another number. No closes it with
                    ' Cancel.
                    If MsgBox("Ya existe un punto con el numero " & NumeroNuevo.ToString & vbCrLf & vbCrLf & "¿Desea seguir editando el punto?", MsgBoxStyle.YesNo, "MAINTraq ODS") = MsgBoxResult.Yes Then
                        Exit Sub
                    Else
                        DialogResult = Windows.Forms.DialogResult.Cancel
                        Exit Sub
                    End If
                End If
            Next
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub FormCambiarNumeroDePunto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The box starts selected, so typing replaces the old number.
        TB_Numero.SelectAll()
        TB_Numero.Focus()
    End Sub

    Private Sub TB_Numero_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_Numero.MouseLeave
        NumeroNuevo = Math.Min(Math.Max(Math.Abs(Val(TB_Numero.Text)), 1), Integer.MaxValue)
        TB_Numero.Text = NumeroNuevo.ToString
    End Sub

#End Region

End Class
