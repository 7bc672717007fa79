' Lets the user edit a ConfigVista camera's position (X, Y, Z) and its two angles through five
' numeric up-down controls. The constructor loads the view's values into the controls, and each
' text change writes the in-range values back between BeginUpdate and EndUpdate.
Partial Friend Class FormPropCamara
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal Vista As ConfigVista)
        MyBase.New()
        InitializeComponent()
        Me.Vista = Vista
        CargarValores()
    End Sub

    Private Sub NUD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_X.LostFocus, NUD_Y.LostFocus, NUD_Z.LostFocus, NUD_Tita.LostFocus, NUD_Phi.LostFocus
        ' Reading Value makes each control commit its typed text, so the displayed text matches
        ' the value.
        NUD_X.Value = NUD_X.Value
        NUD_Y.Value = NUD_Y.Value
        NUD_Z.Value = NUD_Z.Value
        NUD_Tita.Value = NUD_Tita.Value
        NUD_Phi.Value = NUD_Phi.Value
    End Sub

    Private CargandoValores As Boolean = False
    Private Vista As Dalnolix.ConfigVista
    Public Sub CargarValores()
        ' Setting Value raises TextChanged, so this flag stops the handler from writing partly
        ' loaded values back to the view.
        CargandoValores = True
        NUD_Phi.Value = Vista.AnguloPhi
        NUD_Tita.Value = Vista.AnguloTita

        NUD_X.Value = Vista.CamaraX
        NUD_Y.Value = Vista.CamaraY
        NUD_Z.Value = Vista.CamaraZ
        CargandoValores = False
    End Sub

    Private Sub NUD_X_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_X.TextChanged, NUD_Y.TextChanged, NUD_Z.TextChanged, NUD_Tita.TextChanged, NUD_Phi.TextChanged
        If CargandoValores Then Return
        Dim Phi As Single, Tita As Single
        Try
            Vista.BeginUpdate()
            ' The current angles are the defaults because SetEjes sets both together; an
            ' out-of-range angle field keeps its old angle.
            Phi = Vista.AnguloPhi
            Tita = Vista.AnguloTita
            ' The bounds are strict, so text equal to Minimum or Maximum is not applied.
            If CSng(NUD_X.Text) > CSng(NUD_X.Minimum) And CSng(NUD_X.Text) < CSng(NUD_X.Maximum) Then
                Vista.CamaraX = CSng(NUD_X.Text)
            End If
            If CSng(NUD_Y.Text) > CSng(NUD_Y.Minimum) And CSng(NUD_Y.Text) < CSng(NUD_Y.Maximum) Then
                Vista.CamaraY = CSng(NUD_Y.Text)
            End If
            If CSng(NUD_Z.Text) > CSng(NUD_Z.Minimum) And CSng(NUD_Z.Text) < CSng(NUD_Z.Maximum) Then
                Vista.CamaraZ = CSng(NUD_Z.Text)
            End If

            If CSng(NUD_Phi.Text) > CSng(NUD_Phi.Minimum) And CSng(NUD_Phi.Text) < CSng(NUD_Phi.Maximum) Then
                Phi = CSng(NUD_Phi.Text)
            End If
            If CSng(NUD_Tita.Text) > CSng(NUD_Tita.Minimum) And CSng(NUD_Tita.Text) < CSng(NUD_Tita.Maximum) Then
                Tita = CSng(NUD_Tita.Text)
            End If
            Vista.SetEjes(Tita, Phi)
            Vista.EndUpdate()
        Catch ex As Exception
            ' Text that CSng cannot convert, such as an empty field, throws; this still balances
            ' BeginUpdate.
            If Vista IsNot Nothing Then Vista.EndUpdate()
        End Try
    End Sub
End Class
