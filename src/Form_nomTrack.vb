''' <summary>
''' Shows the project's track file name and eight speed and distance results from oTrack in a
''' two-column grid, and lets the user pick another track file, reset the track, or open the summary
''' and DXF forms. Load fills the label column and reads the values once. Picking an existing file
''' builds a fresh cTrack, imports it and refills the value column, while a name with no file behind
''' it leads to a prompt and then closes the form. The value column, oTrack, oProyecto.nomTrack and
''' alist4 are shared state that the pick and reset handlers keep in step, and Load enables the two
''' output buttons whenever a track name is set.
''' </summary>
Public Class Form_nomTrack

    ''' <summary>
    ''' Texts loaded by rut_cargarIdioma: frase0 is the MsgBox title in Button1 and is passed to
    ''' mensaje with frase3, frase1 and frase2 caption the dialog filters, and frase4 is the reset
    ''' question.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    
    Private Sub Form_nomTrack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
        txtFicheroTrack.Text = oProyecto.nomTrack
        ' Column 0 holds fixed labels and column 1 the values; the eight rows follow the order of
        ' leer_resultados' out arguments, so a new measurement needs a row here, in both refill
        ' blocks and in the Doc handler.
        gridMediciones.RowCount = 8
        gridMediciones.Item(0, 0).Value = "Velocidad Media (Nudos)"
        gridMediciones.Item(0, 1).Value = "Velocidad Maxima (Nudos)"
        gridMediciones.Item(0, 2).Value = "Velocidad Minima (Nudos)"
        gridMediciones.Item(0, 3).Value = "Velocidad Media (KmH)"
        gridMediciones.Item(0, 4).Value = "Velocidad Maxima (KmH)"
        gridMediciones.Item(0, 5).Value = "Velocidad Minima (KmH)"
        gridMediciones.Item(0, 6).Value = "Distancia AB (m)"
        gridMediciones.Item(0, 7).Value = "Recorrido AB (m)"

        Dim vdistancia, vrecorrido, vvel_max_nudos, vvel_medi_nudos, vvel_medi_kmh, vvel_max_kmh, vvel_min_kmh, vvel_min_nudos As Double
        ' oTrack must already hold a cTrack here, since it is called without a check; each result
        ' is shown with three decimals, so 12.3456 knots appears as 12.346.
        oTrack.leer_resultados(vvel_medi_nudos, vvel_max_nudos, vvel_min_nudos, vvel_medi_kmh, vvel_max_kmh, vvel_min_kmh, vdistancia, vrecorrido)
        gridMediciones.Item(1, 0).Value = Format(vvel_medi_nudos, "0.000")
        gridMediciones.Item(1, 1).Value = Format(vvel_max_nudos, "0.000")
        gridMediciones.Item(1, 2).Value = Format(vvel_min_nudos, "0.000")
        gridMediciones.Item(1, 3).Value = Format(vvel_medi_kmh, "0.000")
        gridMediciones.Item(1, 4).Value = Format(vvel_max_kmh, "0.000")
        gridMediciones.Item(1, 5).Value = Format(vvel_min_kmh, "0.000")
        gridMediciones.Item(1, 6).Value = Format(vdistancia, "0.000")
        gridMediciones.Item(1, 7).Value = Format(vrecorrido, "0.000")

        ' Together these three tests disable the buttons for a blank or all-space name and enable
        ' them for any other name, whatever vdistancia is; Trim makes a name of spaces count as
        ' none.
        If Trim(oProyecto.nomTrack) = "" Then
            Button_generarDXF.Enabled = False
            Button_generarDoc.Enabled = False
        End If
   
        If Not Trim(oProyecto.nomTrack) = "" And vdistancia = 0 Then
            Button_generarDXF.Enabled = True
            Button_generarDoc.Enabled = True
        End If

        If Not Trim(oProyecto.nomTrack) = "" And Not vdistancia = 0 Then
            Button_generarDXF.Enabled = True
            Button_generarDoc.Enabled = True
        End If
    End Sub

    Private Sub eligeTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles eligeTrack.Click
        ' Cleared before the dialog opens; cancelling gives back the name that txtFicheroTrack
        ' still shows.
        oProyecto.nomTrack = ""
        ' CheckFileExists is off so the user can type a name that does not exist yet; that case is
        ' caught after the dialog by File.Exists.
        dialogoascTrack.CheckFileExists = False
        dialogoascTrack.FileName = ""
        dialogoascTrack.InitialDirectory = oProyecto.ruta_Track
        ' Two filter entries, track files then all files, with captions from frase1 and frase2,
        ' which rut_cargarIdioma must have loaded before this runs.
        dialogoascTrack.Filter = frase1 + "(.trk)|*.trk|" + frase2 + "(*.*)|*.*"

        If dialogoascTrack.ShowDialog() = Windows.Forms.DialogResult.OK Then
            oProyecto.nomTrack = dialogoascTrack.FileName
            ' oProyecto.ruta_Track goes to halla_path with the chosen name and is the folder the
            ' dialog opens in on the next pick.
            halla_path(dialogoascTrack.FileName, oProyecto.ruta_Track)
            txtFicheroTrack.Text = oProyecto.nomTrack
            txtFicheroTrack.BackColor = Color.White

            If Not System.IO.File.Exists(oProyecto.nomTrack) Then
                Dim vano As Integer
                ' Only vano 6 and 7 are acted on; for any other value the track and buttons stay
                ' as they were, and in every case the form then closes.
                mensaje(frase3, "SN", frase0, vano)
                If vano = 6 Then
                    ' A cTrack built from the name alone, with m_Enabled set and the AB event and
                    ' alist4 cleared, starts an empty track; the output buttons stay off since
                    ' there are no results yet.
                    oTrack = New cTrack(oProyecto.nomTrack)
                    oTrack.m_Enabled = True
                    Button_generarDXF.Enabled = False
                    Button_generarDoc.Enabled = False
                    alist4.Clear()
                    oTrack.borrar_evento_AB()
                End If
                If vano = 7 Then
                    txtFicheroTrack.Text = ""
                    Button_generarDXF.Enabled = False
                    Button_generarDoc.Enabled = False
                End If
                Me.Hide()
                Me.Close()

            Else
                Dim vdistancia, vrecorrido, vvel_max_nudos, vvel_medi_nudos, vvel_medi_kmh, vvel_max_kmh, vvel_min_kmh, vvel_min_nudos As Double
                ' A new cTrack keeps the track opened before out of this one. The file name must be
                ' set on oTrack before ImportTrackData. The results are then read again with the
                ' same argument order as in Load.
                oTrack = New cTrack()
                oTrack.m_FicheroTrack = oProyecto.nomTrack
                oTrack.ImportTrackData()
                oTrack.leer_resultados(vvel_medi_nudos, vvel_max_nudos, vvel_min_nudos, vvel_medi_kmh, vvel_max_kmh, vvel_min_kmh, vdistancia, vrecorrido)
                gridMediciones.Item(1, 0).Value = Format(vvel_medi_nudos, "0.000")
                gridMediciones.Item(1, 1).Value = Format(vvel_max_nudos, "0.000")
                gridMediciones.Item(1, 2).Value = Format(vvel_min_nudos, "0.000")
                gridMediciones.Item(1, 3).Value = Format(vvel_medi_kmh, "0.000")
                gridMediciones.Item(1, 4).Value = Format(vvel_max_kmh, "0.000")
                gridMediciones.Item(1, 5).Value = Format(vvel_min_kmh, "0.000")
                gridMediciones.Item(1, 6).Value = Format(vdistancia, "0.000")
                gridMediciones.Item(1, 7).Value = Format(vrecorrido, "0.000")

                Button_generarDXF.Enabled = True
                Button_generarDoc.Enabled = True
                ' m_Enabled is False for a track imported from an existing file and True for a
                ' newly named one.
                oTrack.m_Enabled = False

            End If
        Else
            oProyecto.nomTrack = txtFicheroTrack.Text
        End If

    End Sub


    ''' <summary>
    ''' Every caption and prompt comes from leeretiqueta under the section nomTrack, so Load calls
    ''' this before any frase field is used.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("nomTrack", "me")
        lab1.Text = leeretiqueta("nomTrack", "lab1")
        frase0 = leeretiqueta("nomTrack", "frase0")
        frase1 = leeretiqueta("nomTrack", "frase1")
        frase2 = leeretiqueta("nomTrack", "frase2")
        frase3 = leeretiqueta("nomTrack", "frase3")
        frase4 = leeretiqueta("nomTrack", "frase4")
        Button_Salir.Text = leeretiqueta("nomTrack", "Salir")
    End Sub
    Private Sub Button_Cancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Salir.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each grid row's label and value go through añadir_espacios, labels with 25 and values with
    ''' 8, and are joined label first into vcadena111 to vcadena888, which are declared outside this
    ''' class and set before Form_resumen opens.
    ''' </summary>
    Private Sub Button_generarDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_generarDoc.Click
        Dim OForm_resumen As New Form_resumen

        Dim vcadena0 As String = gridMediciones.Item(0, 0).Value
        Dim vcadena1 As String = gridMediciones.Item(1, 0).Value
        Dim vcadena0_b As String = gridMediciones.Item(0, 1).Value
        Dim vcadena1_b As String = gridMediciones.Item(1, 1).Value
        Dim vcadena0_c As String = gridMediciones.Item(0, 2).Value
        Dim vcadena1_c As String = gridMediciones.Item(1, 2).Value
        Dim vcadena0_d As String = gridMediciones.Item(0, 3).Value
        Dim vcadena1_d As String = gridMediciones.Item(1, 3).Value
        Dim vcadena0_e As String = gridMediciones.Item(0, 4).Value
        Dim vcadena1_e As String = gridMediciones.Item(1, 4).Value
        Dim vcadena0_f As String = gridMediciones.Item(0, 5).Value
        Dim vcadena1_f As String = gridMediciones.Item(1, 5).Value
        Dim vcadena0_g As String = gridMediciones.Item(0, 6).Value
        Dim vcadena1_g As String = gridMediciones.Item(1, 6).Value
        Dim vcadena0_h As String = gridMediciones.Item(0, 7).Value
        Dim vcadena1_h As String = gridMediciones.Item(1, 7).Value

        añadir_espacios(vcadena0, 25, "a")
        añadir_espacios(vcadena0_b, 25, "a")
        añadir_espacios(vcadena0_c, 25, "a")
        añadir_espacios(vcadena0_d, 25, "a")
        añadir_espacios(vcadena0_e, 25, "a")
        añadir_espacios(vcadena0_f, 25, "a")
        añadir_espacios(vcadena0_g, 25, "a")
        añadir_espacios(vcadena0_h, 25, "a")
        añadir_espacios(vcadena1, 8, "d")
        añadir_espacios(vcadena1_b, 8, "d")
        añadir_espacios(vcadena1_c, 8, "d")
        añadir_espacios(vcadena1_d, 8, "d")
        añadir_espacios(vcadena1_e, 8, "d")
        añadir_espacios(vcadena1_f, 8, "d")
        añadir_espacios(vcadena1_g, 8, "d")
        añadir_espacios(vcadena1_h, 8, "d")

        vcadena111 = vcadena0 & vcadena1
        vcadena222 = vcadena0_b & vcadena1_b
        vcadena333 = vcadena0_c & vcadena1_c
        vcadena444 = vcadena0_d & vcadena1_d
        vcadena555 = vcadena0_e & vcadena1_e
        vcadena666 = vcadena0_f & vcadena1_f
        vcadena777 = vcadena0_g & vcadena1_g
        vcadena888 = vcadena0_h & vcadena1_h
  
        OForm_resumen.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose frees it here;
        ' the DXF handler does the same.
        OForm_resumen.Dispose()
    End Sub

    Private Sub Button_generarDXF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_generarDXF.Click
        Dim OForm_salida_DXF As New Form_DXF
        OForm_salida_DXF.ShowDialog()
        OForm_salida_DXF.Dispose()
    End Sub
 
    ''' <summary>
    ''' On Yes the track is replaced by an empty cTrack and the name, alist4 and the value column
    ''' are reset; values are written as 0.000 to match the format used elsewhere, and the label
    ''' column is left as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim resp As MsgBoxResult
        resp = MsgBox(frase4, vbYesNo, frase0)
        If resp = vbYes Then
            oTrack = New cTrack()
            gridMediciones.Item(1, 0).Value = "0.000"
            gridMediciones.Item(1, 1).Value = "0.000"
            gridMediciones.Item(1, 2).Value = "0.000"
            gridMediciones.Item(1, 3).Value = "0.000"
            gridMediciones.Item(1, 4).Value = "0.000"
            gridMediciones.Item(1, 5).Value = "0.000"
            gridMediciones.Item(1, 6).Value = "0.000"
            gridMediciones.Item(1, 7).Value = "0.000"
            txtFicheroTrack.Text = ""
            oProyecto.nomTrack = ""
            alist4.Clear()
            Button_generarDoc.Enabled = False
            Button_generarDXF.Enabled = False
        End If
    End Sub
End Class
