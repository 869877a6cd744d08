''' <summary>
''' Drives Form_nomTrack through its buttons, with Dialogos answering the dialogs. Each test checks
''' the eight-value results grid, the shared point list and bounds, and the export buttons. It
''' covers opening one track and then another into the same window, cancelling the file dialog,
''' choosing a name that does not exist with Yes and with No, and clearing with confirmation.
''' </summary>
Public Class VentanaTrackTests

    <Fact>
    Public Sub Abrir_un_track_muestra_sus_datos_y_los_de_otro_solo_los_suyos()
        Dim carpeta = CarpetaTemporal()
        Using f = AbrirTrack(TrackAMano(carpeta, "ruta1.trk", Ruta1, PAB1))
            ' The grid shows the PAB line's values with three decimals.
            Assert.Equal({"5.000", "6.000", "4.000", "9.260", "11.112", "7.408", "10.440", "11.000"}, Resultados(f))
            Assert.Equal(4, alist4.Count)
            ' Bounds span all four points, not only A..B: x from 1000 to 1010, y from 2000 to
            ' 2010.
            Assert.Equal({1000.0, 2000, 1010, 2010}, {xminpuntosTrack, yminpuntosTrack, xmaxpuntosTrack, ymaxpuntosTrack})
            Assert.True(Dialogos.Control(Of Button)(f, "Button_generarDXF").Enabled)
            Assert.True(Dialogos.Control(Of Button)(f, "Button_generarDoc").Enabled)

            ' A second track opened into the same window replaces results, points and B. Its PAB
            ' gives distance and path 7, from (0,0) to (0,7).
            AbrirTrack(TrackAMano(carpeta, "ruta2.trk", {{0, 0, 2, 3.704}, {0, 7, 2, 3.704}}, "PAB,1,2,2,2,2,3.704,3.704,3.704,7,7,,,,,"), f)
            Assert.Equal({"2.000", "2.000", "2.000", "3.704", "3.704", "3.704", "7.000", "7.000"}, Resultados(f))
            Assert.Equal({0.0, 7}, alist4.Cast(Of regispuntosTrack).Select(Function(p) p.coory))
            Dim x, y, z As Double
            oTrack.obtenerCoordenadas_B(x, y, z)
            Assert.Equal(7, y)

            ' Cancelling the dialog keeps the track name that the window shows.
            Using New Dialogos(Dialogos.Boton("Cancel"))
                Dialogos.Pulsar(f, "eligeTrack")
            End Using
            Assert.Equal(Dialogos.Control(Of TextBox)(f, "txtFicheroTrack").Text, oProyecto.nomTrack)
            Assert.EndsWith("ruta2.trk", oProyecto.nomTrack)
        End Using
    End Sub

    <Fact>
    Public Sub Un_nombre_nuevo_con_Si_crea_un_track_vacio_en_ese_fichero()
        Dim f = AbrirTrack(TrackAMano(CarpetaTemporal(), "ruta1.trk", Ruta1, PAB1))
        Dim nuevo = IO.Path.Combine(CarpetaTemporal(), "nuevo.trk")
        Dim dxf = Dialogos.Control(Of Button)(f, "Button_generarDXF"), doc = Dialogos.Control(Of Button)(f, "Button_generarDoc")
        ' The dialog gets a path that does not exist, then Yes to the question that follows. The
        ' result is an empty track in that file with A and B at 0, both exports off and the window
        ' disposed.
        Using d As New Dialogos(Dialogos.Fichero(nuevo), Dialogos.Boton("Yes"))
            Dialogos.Pulsar(f, "eligeTrack")
            Assert.Equal(0, d.Pendientes)
        End Using
        Assert.Equal(nuevo, oTrack.m_FicheroTrack)
        Assert.True(oTrack.m_Enabled)
        Assert.Equal(0, alist4.Count)
        Dim a, b As Integer
        oTrack.LeePuntoAB(a, b)
        Assert.Equal({0, 0}, {a, b})
        Assert.False(dxf.Enabled)
        Assert.False(doc.Enabled)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Un_nombre_nuevo_con_No_borra_el_nombre()
        Dim f = AbrirTrack(TrackAMano(CarpetaTemporal(), "ruta1.trk", Ruta1, PAB1))
        Dim anterior = oTrack
        Dim nombre = Dialogos.Control(Of TextBox)(f, "txtFicheroTrack"), doc = Dialogos.Control(Of Button)(f, "Button_generarDoc")
        ' With No, the name box is emptied, the summary button turns off and the window is
        ' disposed.
        Using New Dialogos(Dialogos.Fichero(IO.Path.Combine(CarpetaTemporal(), "nuevo.trk")), Dialogos.Boton("No"))
            Dialogos.Pulsar(f, "eligeTrack")
        End Using
        Assert.Equal("", nombre.Text)
        ' Same, not equal: No must keep the existing cTrack object.
        Assert.Same(anterior, oTrack)
        Assert.False(doc.Enabled)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Borrar_con_Si_vuelve_a_cero()
        Using f = AbrirTrack(TrackAMano(CarpetaTemporal(), "ruta1.trk", Ruta1, PAB1))
            Using New Dialogos(Dialogos.Boton("Yes"))
                ' Confirming with Yes resets every result to 0.000, clears the track name in
                ' oProyecto and the box, empties alist4 and disables both exports.
                Dialogos.Pulsar(f, "Button1")
            End Using
            Assert.All(Resultados(f), Sub(v) Assert.Equal("0.000", v))
            Assert.Equal("", oProyecto.nomTrack)
            Assert.Equal("", Dialogos.Control(Of TextBox)(f, "txtFicheroTrack").Text)
            Assert.Equal(0, alist4.Count)
            Assert.False(Dialogos.Control(Of Button)(f, "Button_generarDXF").Enabled)
            Assert.False(Dialogos.Control(Of Button)(f, "Button_generarDoc").Enabled)
        End Using
    End Sub
End Class
