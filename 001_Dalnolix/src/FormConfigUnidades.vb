Imports Dalnolix.MAINTraqODS.Entity
Public Class FormConfigUnidades
    Private _unidad As EnumUnidadMedicion

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Unidad() As EnumUnidadMedicion
        Get
            ' Reads the radio buttons, so having neither one checked yields mils.
            If RB_micron.Checked Then
                Return EnumUnidadMedicion.µm
            Else
                Return EnumUnidadMedicion.mils
            End If
        End Get
        Set(ByVal val As EnumUnidadMedicion)
            _unidad = val

            ' Any value other than µm checks the mils button.
            If (val = EnumUnidadMedicion.µm) Then
                RB_micron.Checked = True
            Else
                RB_Mils.Checked = True
            End If
        End Set
    End Property

End Class
