''' <summary>
''' Checks start-up. The splash form shows the demo label and a four-part numeric version. A fresh
''' main window with no track takes its title from idioma.txt, shows eight zero results and disables
''' both exports. Salir disposes the window.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub Arranque_muestra_demo_y_la_ventana_principal_a_cero()
        Using splash As New Form_Splash
            splash.Show()
            Assert.True(Dialogos.Control(Of Label)(splash, "LabelDemo").Visible)
            Assert.Matches("^\d+\.\d+\.\d+\.\d+$", Dialogos.Control(Of Label)(splash, "Label_SoftwareVersion").Text)
        End Using
        ' Module state carries over between tests, so the track name and oTrack are reset before
        ' the window is built.
        oProyecto.nomTrack = ""
        oTrack = New cTrack()
        Using f As New Form_nomTrack
            f.Show()
            Assert.Equal(leeretiqueta("nomTrack", "me"), f.Text)
            Assert.Equal("Fichero Track", f.Text)
            Assert.All(Resultados(f), Sub(v) Assert.Equal("0.000", v))
            Assert.False(Dialogos.Control(Of Button)(f, "Button_generarDXF").Enabled)
            Assert.False(Dialogos.Control(Of Button)(f, "Button_generarDoc").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Salir_cierra_la_ventana()
        Dim f As New Form_nomTrack
        f.Show()
        Dialogos.Pulsar(f, "Button_Salir")
        Assert.True(f.IsDisposed)
    End Sub

End Class
