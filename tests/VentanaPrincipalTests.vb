<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class VentanaPrincipalTests

    <Fact>
    Public Sub LaVentanaPrincipalAbreConUnaFiguraNueva()
        Using F As New Global.MAINTraqODS
            F.Show()
            ' Processes pending window messages so the shown form has finished loading before its
            ' title and controls are read.
            Application.DoEvents()
            Assert.Equal("Nueva Figura - MAINTraq ODS 2.0", F.Text)
            ' Find also searches nested controls, and indexing 0 throws if no control named Anim
            ' exists.
            Dim Anim As Dalnolix.Animador3D = CType(F.Controls.Find("Anim", True)(0), Dalnolix.Animador3D)
            Assert.Equal(0, Anim.FiguraODS.Puntos.Count)
            ' The panel's static zoom slider shows log10(100) / 4 of its range.
            Assert.Equal(50, CType(F.Controls.Find("TB_EstX", True)(0), TrackBar).Value)
        End Using
    End Sub

End Class
