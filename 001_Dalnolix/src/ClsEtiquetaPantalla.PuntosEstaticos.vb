Partial Friend Class ClsEtiquetaPantalla

    ''' <summary>
    ''' The anchor is placed as a point is, and Rectangulo starts there, in centre-origin Y-up
    ''' coordinates, with the size of the text in Arial 10.
    ''' </summary>
    Private Sub CalcularPuntosEstaticos()
        Me._PuntoEst = Transforma.Proyectar((Me.E.X - Me.Vista.CamaraX) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomX / PARAMETROS.AMP_EST_MAX, (Me.E.Y - Me.Vista.CamaraY) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomY / PARAMETROS.AMP_EST_MAX, (Me.E.Z - Me.Vista.CamaraZ) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomZ / PARAMETROS.AMP_EST_MAX, Me.Vista)
        Dim G As Graphics = F.CreateGraphics()
        Dim Tamaño As SizeF = G.MeasureString(Me.E.Texto, New Font("arial", 10))
        G.Dispose()
        Me._Rec = New RectangleF(Me._PuntoEst, Tamaño)
    End Sub
End Class
