Imports System.Globalization

Public Class DXFTests

    ''' <summary>
    ''' Each row pairs a marker option of the DXF form with the entity type that marks each track
    ''' point and the count per point: one circle, or two lines for the cross and the X.
    ''' </summary>
    <Theory>
    <InlineData("punto_circulo", "CIRCLE", 1)>
    <InlineData("punto_cruz", "LINE", 2)>
    <InlineData("punto_aspa", "LINE", 2)>
    Public Sub Exportar_DXF_con_capas_AB_y_cada_punto(estilo As String, marca As String, porPunto As Integer)
        Dim carpeta = CarpetaTemporal()
        Dim salida = IO.Path.Combine(carpeta, "track.dxf")
        ' The answer fills the whole DXF form. eligeNom opens a file dialog, which the next queued
        ' answer handles; then it sets style and text height 2 and generates, and the final OK
        ' closes the message that follows.
        Dim elegir = Sub(dxf As Form)
                         Dialogos.Pulsar(dxf, "eligeNom")
                         Dialogos.Control(Of RadioButton)(dxf, estilo).Checked = True
                         Dialogos.Control(Of NumericUpDown)(dxf, "txtTamañoTexto").Value = 2
                         Dialogos.Pulsar(dxf, "Button_generar")
                     End Sub
        Using f = AbrirTrack(TrackAMano(carpeta, "ruta1.trk", Ruta1, PAB1))
            Using d As New Dialogos(elegir, Dialogos.Fichero(salida), Dialogos.Boton("OK"))
                Dialogos.Pulsar(f, "Button_generarDXF")
                ' All three answers were used, and the DXF form (the first dialog answered) has
                ' been disposed by generating.
                Assert.Equal(0, d.Pendientes)
                Assert.True(d.atendidos(0).IsDisposed)
            End Using
        End Using

        Dim lineas = IO.File.ReadAllLines(salida).Select(Function(l) l.Trim()).ToArray()
        ' DXF is a sequence of group-code and value line pairs. Lines are trimmed because codes
        ' may be padded, and integer division drops an odd trailing line.
        Dim pares = Enumerable.Range(0, lineas.Length \ 2).Select(Function(i) (Codigo:=lineas(2 * i), Valor:=lineas(2 * i + 1))).ToList()
        ' Code 2 pairs between the first LAYER value and ENDTAB give the table name LAYER itself,
        ' then each layer name.
        Dim capas = pares.SkipWhile(Function(p) p.Valor <> "LAYER").TakeWhile(Function(p) p.Valor <> "ENDTAB").Where(Function(p) p.Codigo = "2").Select(Function(p) p.Valor)
        Assert.Equal({"LAYER", "0", "PUNTOS_TRACK", "PUNTOS_AB"}, capas)

        ' Each entity of ENTITIES as its group codes and values.
        Dim entidades As New List(Of Dictionary(Of String, String))
        ' Code 0 opens a new entity. Only the first occurrence of each code is kept, so 10/20 is a
        ' line's start and 11/21 its end, and tipo carries the entity type to later pairs.
        For Each p In pares.SkipWhile(Function(q) q.Valor <> "ENTITIES").Skip(1).TakeWhile(Function(q) q.Valor <> "ENDSEC")
            If p.Codigo = "0" Then entidades.Add(New Dictionary(Of String, String))
            If Not entidades.Last().ContainsKey(p.Codigo) Then entidades.Last()(p.Codigo) = p.Valor
            entidades.Last()("tipo") = If(p.Codigo = "0", p.Valor, entidades.Last()("tipo"))
        Next
        Dim n = Function(e As Dictionary(Of String, String), c As String) Double.Parse(e(c), CultureInfo.InvariantCulture)
        ' The centre of a circle or text, the middle of a line.
        Dim centro = Function(e As Dictionary(Of String, String)) If(e("tipo") = "LINE", ((n(e, "10") + n(e, "11")) / 2, (n(e, "20") + n(e, "21")) / 2), (n(e, "10"), n(e, "20")))
        ' A tolerance of 1e-5 makes the number formatting in the file irrelevant.
        Dim en = Function(e As Dictionary(Of String, String), x As Double, y As Double) Math.Abs(centro(e).Item1 - x) < 0.00001 AndAlso Math.Abs(centro(e).Item2 - y) < 0.00001

        Dim ab = entidades.Where(Function(e) e("8") = "PUNTOS_AB").ToList()
        ' PAB1 marks points 1 and 3, so A sits at (1000,2000) and B at (1003,2010).
        For Each punto In {(Letra:="A", X:=1000.0, Y:=2000.0), (Letra:="B", X:=1003.0, Y:=2010.0)}
            Dim aqui = ab.Where(Function(e) e("tipo") <> "TEXT" AndAlso en(e, punto.X, punto.Y)).Select(Function(e) e("tipo") & If(e("tipo") = "CIRCLE", e("40"), ""))
            ' Whatever the track-point style, A and B each get a circle with code 40 written as 1
            ' and two lines centred on the point. Sorting ignores the order of writing.
            Assert.Equal({"CIRCLE1", "LINE", "LINE"}, aqui.OrderBy(Function(t) t))
            Dim texto = ab.Single(Function(e) e("tipo") = "TEXT" AndAlso e("1") = punto.Letra)
            ' The label sits 1.2 up and right of its point, with the height of 2 entered on the
            ' form.
            Assert.Equal((punto.X + 1.2, punto.Y + 1.2, 2.0), (n(texto, "10"), n(texto, "20"), n(texto, "40")))
        Next
        ' Three marks plus a label for each of A and B make 8, so the AB layer holds nothing else.
        Assert.Equal(8, ab.Count)

        Dim marcas = entidades.Where(Function(e) e("8") = "PUNTOS_TRACK").ToList()
        Assert.All(marcas, Sub(e) Assert.Equal(marca, e("tipo")))
        ' Four track points, each marked porPunto times. The loop checks each point has its own
        ' marks; for example, the cross at (1003,2004) gives two lines centred there.
        Assert.Equal(4 * porPunto, marcas.Count)
        For i = 0 To 3
            Dim x = Ruta1(i, 0), y = Ruta1(i, 1)
            Assert.Equal(porPunto, marcas.Where(Function(e) en(e, x, y)).Count())
        Next
    End Sub

End Class
