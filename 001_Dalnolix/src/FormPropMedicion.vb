Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' Shows a measurement's name, date, CPM and comments. Only the name and the comments can be
''' edited, and Aceptar writes them back; Cancelar changes nothing.
''' </summary>
Public Class FormPropMedicion

    Private Medicion As MedicionODS

    Public Sub New(ByVal Medicion As MedicionODS)
        InitializeComponent()
        Me.Medicion = Medicion
        TB_Nombre.Text = Medicion.Nombre
        TB_Fecha.Text = Medicion.Fecha.ToShortDateString + "   " + Medicion.Fecha.ToString("HH:mm") + " hs."
        TB_CPM.Text = Medicion.CPM.ToString
        TB_Comentarios.Text = Medicion.Comentarios
    End Sub

    Private Sub B_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Aceptar.Click
        ' A new name reaches the lists through the measurement's OnNombreChanges.
        Medicion.Nombre = TB_Nombre.Text
        Medicion.Comentarios = TB_Comentarios.Text
    End Sub

End Class
