' Maps world coordinates to 2D screen offsets with the view angles in ConfigVista, and maps a
' clicked screen point back to a world point. Proyectar is the forward projection used by the axes
' and the point classes. Desproyectar inverts it by solving the same linear formulas, after fixing
' one world coordinate that depends on which angle sines are near zero. It then removes the camera
' offset and zoom scaling, and returns a rounded, clamped point wrapped for the same view.
Imports Dalnolix.MAINTraqODS

Friend Class Transforma
    ''' <summary>
    ''' Screen X = -SenoPhi*X + CosenoPhi*Z and ignores Y. Screen Y = -CosenoTita*Y plus a
    ''' SenoTita-weighted mix of X and Z. For example, SenoPhi=1 and SenoTita=0 map (X,Y,Z) to
    ''' (-X,-Y).
    ''' </summary>
    Friend Shared Function Proyectar(ByVal X As Single, ByVal Y As Single, ByVal Z As Single, ByVal Vista As ConfigVista) As System.Drawing.PointF
        Dim Xx As Single
        Dim Xy As Single = 0
        Dim Xz As Single
        Dim Yx As Single
        Dim Yy As Single
        Dim Yz As Single

        Yy = -Y * Vista.CosenoTita
        Xz = Vista.CosenoPhi * Z
        Yz = Vista.SenoPhi * Vista.SenoTita * (PARAMETROS.PROPORCION - Math.Abs(Vista.CosenoTita)) * (Z / PARAMETROS.PROPORCION)
        Xx = -Vista.SenoPhi * X
        Yx = Vista.CosenoPhi * Vista.SenoTita * (PARAMETROS.PROPORCION - Math.Abs(Vista.CosenoTita)) * (X / PARAMETROS.PROPORCION)

        Return New PointF(Xx + Xy + Xz, Yx + Yy + Yz)
    End Function
    ''' <summary>
    ''' Inverts Proyectar for a click by fixing one world coordinate. Y = 0 when SenoTita is not near zero.
    ''' Z stays at its default 0 when only SenoTita is near zero. X = 0 when both sines are near
    ''' zero. The 0.0001 limits keep division away from near-zero sines.
    ''' </summary>
    Friend Shared Function Desproyectar(ByVal X As Single, ByVal Y As Single, ByVal Vista As ConfigVista) As ClsPuntoPantalla
        Dim A1, A2, Xant, Yant, Zant As Single
        Dim P As New Entity.Punto
        ' A1 and A2 are the X and Z coefficients of screen Y in Proyectar, so the inversion reuses
        ' exactly the forward terms.
        A1 = Vista.CosenoPhi * Vista.SenoTita * (PARAMETROS.PROPORCION - Math.Abs(Vista.CosenoTita)) / PARAMETROS.PROPORCION
        A2 = Vista.SenoPhi * Vista.SenoTita * (PARAMETROS.PROPORCION - Math.Abs(Vista.CosenoTita)) / PARAMETROS.PROPORCION

        If Math.Abs(Vista.SenoPhi) > 0.0001 Then
            If Math.Abs(Vista.SenoTita) > 0.0001 Then
                ' Screen-Y contribution of the scaled camera Y, taking world Y as 0.
                Dim YC As Single = -(-Vista.CamaraY * Vista.SemiEjeMenor * Vista.ZoomY / PARAMETROS.AMP_EST_MAX) * Vista.CosenoTita
                ' Solves the two screen equations for Z by substituting X from the screen-X
                ' equation.
                Zant = (Y - YC - A1 * X / -Vista.SenoPhi) / (A2 - A1 * Vista.CosenoPhi / -Vista.SenoPhi)
                Xant = (X - Vista.CosenoPhi * Zant) / -Vista.SenoPhi

                ' Undoes the scaling in ClsPuntoPantalla: divide by SemiEjeMenor*Zoom/AMP_EST_MAX,
                ' then add the camera position back.
                Xant /= (Vista.SemiEjeMenor * Vista.ZoomX / PARAMETROS.AMP_EST_MAX)
                Xant += Vista.CamaraX
                Zant /= (Vista.SemiEjeMenor * Vista.ZoomZ / PARAMETROS.AMP_EST_MAX)
                Zant += Vista.CamaraZ
                Yant = 0
            Else
                Dim XC As Single = Vista.CosenoPhi * (-Vista.CamaraZ * Vista.SemiEjeMenor * Vista.ZoomZ / PARAMETROS.AMP_EST_MAX)
                ' With SenoTita near zero, screen Y depends only on world Y, so Y is recovered
                ' directly and Z keeps its default of 0.
                Yant = Y / -Vista.CosenoTita
                Xant = (X - XC) / -Vista.SenoPhi

                Xant /= (Vista.SemiEjeMenor * Vista.ZoomX / PARAMETROS.AMP_EST_MAX)
                Xant += Vista.CamaraX
                Yant /= (Vista.SemiEjeMenor * Vista.ZoomY / PARAMETROS.AMP_EST_MAX)
                Yant += Vista.CamaraY
            End If
        Else
            If Math.Abs(Vista.SenoTita) > 0.0001 Then
                Dim YC As Single = -(-Vista.CamaraY * Vista.SemiEjeMenor * Vista.ZoomY / PARAMETROS.AMP_EST_MAX) * Vista.CosenoTita
                ' With SenoPhi near zero, CosenoPhi is about ±1. This makes the division for Z
                ' well defined.
                Xant = (Y - YC) / A1
                Zant = X / Vista.CosenoPhi

                Xant /= (Vista.SemiEjeMenor * Vista.ZoomX / PARAMETROS.AMP_EST_MAX)
                Xant += Vista.CamaraX
                Zant /= (Vista.SemiEjeMenor * Vista.ZoomZ / PARAMETROS.AMP_EST_MAX)
                Zant += Vista.CamaraZ
                Yant = 0
            Else
                Zant = X / Vista.CosenoPhi
                Dim YC As Single = A1 * (-Vista.CamaraX * Vista.SemiEjeMenor * Vista.ZoomX / PARAMETROS.AMP_EST_MAX)
                Yant = (Y - YC) / -Vista.CosenoTita

                Xant = 0
                Zant /= (Vista.SemiEjeMenor * Vista.ZoomZ / PARAMETROS.AMP_EST_MAX)
                Zant += Vista.CamaraZ
                Yant /= (Vista.SemiEjeMenor * Vista.ZoomY / PARAMETROS.AMP_EST_MAX)
                Yant += Vista.CamaraY
            End If
        End If
        ' Math.Round uses banker's rounding, so 2.5 becomes 2. A result of 12345.6 rounds to 12346
        ' and is then clamped to 10000.
        P.X = Math.Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Round(Xant)))
        P.Y = Math.Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Round(Yant)))
        P.Z = Math.Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, Math.Round(Zant)))
        ' The new screen point computes its projection at construction, so the caller can draw it
        ' right away.
        Return New ClsPuntoPantalla(P, Vista)
    End Function
End Class
