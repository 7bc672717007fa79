' An about box: clicking the form, its description or version label, or its exit button closes it,
' while its link label opens a web address and shows an error box if that fails.
Imports System.Windows.Forms

Public Class FormAcercaDe

    Private Sub FormAcercaDe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub ButtonSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSalir.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Try
            Call System.Diagnostics.Process.Start("www.proveedor.example")
            ' Only reached when Process.Start did not throw, so a failed launch leaves the link
            ' unvisited.
            e.Link.Visited = True

        Catch ex As Exception

            MsgBox("Error al abrir el Explorador de Internet", MsgBoxStyle.Critical, "www.proveedor.example")
        End Try
    End Sub

    Private Sub L_Descripcion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Descripcion.Click
        Me.Close()
    End Sub

    Private Sub LabelVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelVersion.Click
        Me.Close()
    End Sub
End Class
