''' <summary>
''' Exports the results of an opened track through Button_generarDoc, which opens a modal form whose
''' eligeNom asks for the file in a file dialog. One test checks the exact summary text written for
''' Ruta1 and PAB1. The other answers No to the question raised for an existing file and checks the
''' file is unchanged.
''' </summary>
Public Class ExportarTests

    <Fact>
    Public Sub Exportar_resultados_escribe_el_resumen()
        Dim carpeta = CarpetaTemporal()
        Dim salida = IO.Path.Combine(carpeta, "resumen.txt")
        Using f = AbrirTrack(TrackAMano(carpeta, "ruta1.trk", Ruta1, PAB1))
            Using d As New Dialogos(Dialogos.Boton("eligeNom"), Dialogos.Fichero(salida), Dialogos.Boton("OK"))
                Dialogos.Pulsar(f, "Button_generarDoc")
                Assert.Equal(0, d.Pendientes)
                ' Left to the finalizer, the closed Form_resumen ends the program under Mono.
                Assert.True(d.atendidos(0).IsDisposed)
            End Using
        End Using
        ' The title uses the output name without its extension. Each label is padded to a fixed
        ' width and each value right-aligned with three decimals, so the stored 10.44 becomes
        ' 10.440 and 11 becomes 11.000.
        Dim esperado = " Resumen Track :  resumen" & vbCrLf & New String("="c, 41) & vbCrLf &
            "Velocidad Media (Nudos)     5.000" & vbCrLf & "Velocidad Maxima (Nudos)    6.000" & vbCrLf &
            "Velocidad Minima (Nudos)    4.000" & vbCrLf & "Velocidad Media (KmH)       9.260" & vbCrLf &
            "Velocidad Maxima (KmH)     11.112" & vbCrLf & "Velocidad Minima (KmH)      7.408" & vbCrLf &
            "Distancia AB (m)           10.440" & vbCrLf & "Recorrido AB (m)           11.000" & vbCrLf
        Assert.Equal(esperado, IO.File.ReadAllText(salida))
    End Sub

    <Fact>
    Public Sub Exportar_resultados_con_No_deja_el_fichero_existente()
        Dim carpeta = CarpetaTemporal()
        Dim salida = IO.Path.Combine(carpeta, "resumen.asc")
        IO.File.WriteAllText(salida, "anterior")
        Using f = AbrirTrack(TrackAMano(carpeta, "ruta1.trk", Ruta1, PAB1))
            ' The form's name picker gets the existing file and No; then Cancelar closes the form
            ' without writing.
            Dim elegirYCancelar = Sub(r As Form)
                                      Dialogos.Pulsar(r, "eligeNom")
                                      Dialogos.Pulsar(r, "Cancelar")
                                  End Sub
            Using d As New Dialogos(elegirYCancelar, Dialogos.Fichero(salida), Dialogos.Boton("No"))
                Dialogos.Pulsar(f, "Button_generarDoc")
                Assert.Equal(0, d.Pendientes)
            End Using
        End Using
        Assert.Equal("anterior", IO.File.ReadAllText(salida))
    End Sub

End Class
