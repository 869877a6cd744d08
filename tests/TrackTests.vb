''' <summary>
''' Drives cTrack directly. Grabar records points into a new file and marks A and B, and Calcular
''' derives the AB distance, path and speeds and stores them. leer_resultados returns eight values:
''' mean, maximum and minimum in knots, the same three in km/h, then straight distance and path. The
''' tests cover reading a saved track back, how path differs from distance, which points count for
''' speeds, and the values when A or B is missing.
''' </summary>
Public Class TrackTests

    Private Function Valores(t As cTrack) As Double()
        Dim v(7) As Double
        t.leer_resultados(v(0), v(1), v(2), v(3), v(4), v(5), v(6), v(7))
        Return v
    End Function

    ''' <summary>Records the points (easting, northing, knots, km/h), marking A and B at those 1-based positions.</summary>
    Private Function Grabar(ruta As String, puntos As Double(,), a As Integer, b As Integer) As cTrack
        Dim t As New cTrack(ruta)
        t.m_Enabled = True
        For i = 0 To puntos.GetUpperBound(0)
            ' Apart from time, easting, northing and the two speeds taken from the row, every
            ' point gets the same fixed fields.
            t.InsertTrackPoint("10:00:0" & i, "15/12/2026", puntos(i, 0), puntos(i, 1), 5, 41.1, 2.1, 55, 0, 1, 8, 0.9, puntos(i, 2), puntos(i, 3))
            ' The mark is placed right after inserting the point at that 1-based position; 0 marks
            ' nothing.
            If i + 1 = a Then t.GuardaPuntoA()
            If i + 1 = b Then t.GuardaPuntoB()
        Next
        Return t
    End Function

    Private Sub Calcular(t As cTrack)
        Dim media, minima, maxima, mediaK, minimaK, maximaK As Double
        ' Distance and path come first, then the speeds over A..B are computed and saved.
        t.calculoDistanciaRecorrido_AB()
        t.obtenerVelocidades_AB(media, minima, maxima, mediaK, minimaK, maximaK)
        t.SaveVelocidades_AB(media, minima, maxima, mediaK, minimaK, maximaK)
    End Sub

    <Fact>
    Public Sub Grabar_un_track_y_volver_a_leerlo_da_lo_mismo()
        Dim ruta = IO.Path.Combine(CarpetaTemporal(), "nuevo.trk")
        Dim t = Grabar(ruta, Ruta1, 1, 3)
        Calcular(t)
        t.SavePointAB_calculos()
        ' A=(1000,2000) to B=(1003,2010) is sqrt(3²+10²)=sqrt(109). The path is 5 from point 1 to
        ' 2 plus 6 from 2 to 3. Speeds 4, 6, 5 knots over points 1..3 give mean 5.
        Dim esperado = {5, 6, 4, 9.26, 11.112, 7.408, Math.Sqrt(109), 11}
        Assert.Equal(esperado, Valores(t), New RedondeoA3())
        ' Saving the AB results must leave the file at five lines for the four recorded points.
        Assert.Equal(5, IO.File.ReadAllLines(ruta).Length)

        ' Reading the file restores the enabled state, the A and B positions, the results and the
        ' module-level list alist4.
        Dim leido As New cTrack(ruta)
        Assert.True(leido.m_Enabled)
        Dim a, b As Integer
        leido.LeePuntoAB(a, b)
        Assert.Equal({1, 3}, {a, b})
        Assert.Equal(esperado, Valores(leido), New RedondeoA3())
        Dim x, y, z As Double
        leido.obtenerCoordenadas_B(x, y, z)
        Assert.Equal({1003.0, 2010, 5}, {x, y, z})
        Assert.Equal(4, alist4.Count)
        ' Recomputing from the read points must match the results stored in the file.
        leido.calculoDistanciaRecorrido_AB()
        Assert.Equal(esperado, Valores(leido), New RedondeoA3())
    End Sub

    <Fact>
    Public Sub Recorrido_sigue_los_puntos_y_distancia_va_en_recta()
        ' Three collinear points 5 apart, so the path 5+5 equals the straight 10.
        Dim recta = Grabar(IO.Path.Combine(CarpetaTemporal(), "r.trk"), {{0, 0, 1, 1}, {3, 4, 1, 1}, {6, 8, 1, 1}}, 1, 3)
        recta.calculoDistanciaRecorrido_AB()
        Assert.Equal(Valores(recta)(6), Valores(recta)(7), 6)
        Assert.Equal(10, Valores(recta)(6), 6)

        ' B before A: the straight distance still counts, the path does not run backwards.
        Dim invertido = Grabar(IO.Path.Combine(CarpetaTemporal(), "i.trk"), Ruta1, 3, 1)
        invertido.calculoDistanciaRecorrido_AB()
        Assert.Equal(Math.Sqrt(109), Valores(invertido)(6), 6)
        Assert.Equal(0, Valores(invertido)(7))
    End Sub

    <Fact>
    Public Sub Velocidades_de_A_a_B_ambos_incluidos()
        ' Points outside A..B (1 and 5) are faster and slower than any inside; the minimum is not at A.
        Dim t = Grabar(IO.Path.Combine(CarpetaTemporal(), "v.trk"), {{0, 0, 1, 2}, {1, 0, 5, 9}, {2, 0, 3, 6}, {3, 0, 7, 13}, {4, 0, 20, 37}}, 2, 4)
        Calcular(t)
        ' A..B covers points 2 to 4. Knots 5, 3, 7 give mean 5, max 7, min 3; km/h 9, 6, 13 give
        ' mean 28/3, max 13, min 6. Counting point 1 or 5 would change a max or min.
        Assert.Equal({5.0, 7, 3, 28 / 3, 13, 6}, Valores(t).Take(6), New RedondeoA3())
    End Sub

    <Fact>
    Public Sub A_y_B_sin_marcar()
        ' Marking neither point leaves both positions at -1, A's coordinates at zeros and the path
        ' at 0.
        Dim t = Grabar(IO.Path.Combine(CarpetaTemporal(), "s.trk"), Ruta1, 0, 0)
        Dim a, b As Integer
        t.LeePuntoAB(a, b)
        Assert.Equal({-1, -1}, {a, b})
        Dim x, y, z As Double
        t.obtenerCoordenadas_A(x, y, z)
        Assert.Equal({0.0, 0, 0}, {x, y, z})
        t.calculoDistanciaRecorrido_AB()
        Assert.Equal(0, Valores(t)(7))

        ' Marking A and then clearing the AB event sets both positions to 0, not -1, and B reads
        ' as zeros.
        t.GuardaPuntoA()
        t.borrar_evento_AB()
        t.LeePuntoAB(a, b)
        Assert.Equal({0, 0}, {a, b})
        t.obtenerCoordenadas_B(x, y, z)
        Assert.Equal({0.0, 0, 0}, {x, y, z})
    End Sub

    ''' <summary>
    ''' Compares doubles rounded to three decimals, as the window shows them. The constant hash
    ''' keeps values that round alike together.
    ''' </summary>
    Private Class RedondeoA3
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(x As Double, y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Round(x, 3) = Math.Round(y, 3)
        End Function
        Public Overloads Function GetHashCode(obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class
End Class
