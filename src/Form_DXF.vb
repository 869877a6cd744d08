' Builds a DXF drawing of track points by copying a template DXF file into a user-chosen output
' file, two lines at a time, and splicing in generated layers and entities. eligeNom_Click picks
' the output path, confirms any overwrite, and only then enables generation. Button_generar_Click
' streams the template and appends two layer records to its LAYER table. At the ENTITIES header it
' writes markers and labels for points A and B, followed by markers for every stored track point.
' The entity writers share the open output number numfichDXF and the handle counter incremento, so
' they can run only while Button_generar_Click holds the output open.
Imports System.IO

Public Class Form_DXF

    ''' <summary>
    ''' Message texts filled in Load: frase0 is the caption of both prompts, frase1 starts the
    ''' dialog filter, frase2 is the overwrite question and frase3 the completion notice.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String

    ''' <summary>
    ''' Output path set in eligeNom_Click and read by Button_generar_Click; the generate button
    ''' stays disabled until a name has been accepted here.
    ''' </summary>
    Dim nomDXF As String
    ''' <summary>
    ''' Running counter whose text becomes each record's code-5 handle. It is set to 400 before the
    ''' layer records and 600 before the entities, so the layers get 401 and 402 and the first
    ''' entity 601; every writer bumps it once before printing.
    ''' </summary>
    Dim incremento As Integer
    ''' <summary>
    ''' File number of the open output, used by the generator and by every entity writer.
    ''' </summary>
    Dim numfichDXF As Integer


    ''' <summary>
    ''' Keeps the generate button and the marker options disabled until a file name has been chosen.
    ''' </summary>
    Private Sub Form_DXF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        frase0 = "Atención"
        frase1 = "archivo gráfico"
        frase2 = "Este fichero Gráfico DXF  ya existe, ¿Desea sustituirlo?"
        frase3 = " Fichero .DXF  generado. "

        Button_generar.Enabled = False
        grupoTrack.Enabled = False

    End Sub

    ''' <summary>
    ''' Leaves without writing anything.
    ''' </summary>
    Private Sub Button_Cancelar_Click(sender As Object, e As EventArgs) Handles Button_Cancelar.Click

        Me.Hide()
        Me.Close()

    End Sub

    ''' <summary>
    ''' The save dialog starts in the project's track folder, and CheckFileExists is off so new
    ''' names are accepted. If the chosen file exists, the frase2 prompt decides: a reply of 7
    ''' disables generation and leaves, while any other reply enables it just as a new name does.
    ''' Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub eligeNom_Click(sender As Object, e As EventArgs) Handles eligeNom.Click

        Dim RES As Integer

        dialogoDXF.CheckFileExists = False
        ' Clearing FileName keeps a previous choice from being offered again.
        dialogoDXF.FileName = ""

        dialogoDXF.InitialDirectory = oProyecto.ruta_Track
        dialogoDXF.Filter = frase1 & "(.dxf)|*.dxf"

        If dialogoDXF.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            nomDXF = dialogoDXF.FileName


            txtFicheroDXF.Text = nomDXF

            txtFicheroDXF.BackColor = Color.White

            If File.Exists(nomDXF) = True Then
                mensaje(frase2, "SN", frase0, RES)
                If RES = 7 Then
                    Button_generar.Enabled = False
                    grupoTrack.Enabled = False
                    Exit Sub
                End If

            End If
            Button_generar.Enabled = True
            grupoTrack.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Copies DXFBASE_2.dxf from the project base folder to nomDXF as pairs of lines (group code,
    ''' then value), unchanged except at the headers handled below. It then closes both files, shows
    ''' frase3 and closes the form. Each pass reads two lines, so the template must have an even
    ''' line count for LineInput not to run past the end.
    ''' </summary>
    Private Sub Button_generar_Click(sender As Object, e As EventArgs) Handles Button_generar.Click

        Dim ok As Boolean = True
        Dim registro As String
        Dim reg_codigo As String
        Dim reg_valor As String

        Dim sscapa As String
        Dim sscolor As String

        Dim xxA As Double, yyA As Double, zzA As Double
        Dim xxB As Double, yyB As Double, zzB As Double
        Dim xx1 As Double, yy1 As Double, zz1 As Double
        Dim xx2 As Double, yy2 As Double, zz2 As Double
        Dim xx3 As Double, yy3 As Double, zz3 As Double
        Dim escala_texto As Double
        Dim altura_texto As Double

        Dim xx1p, yy1P, zz1p As String
        Dim xx2p, yy2P, zz2p As String
        Dim radio_circulo As String
        Dim alist(,) As String
        Dim alist2(,) As String

        ' Rows 1 and 2 of alist describe the two layers, with the name in column 1 and the color
        ' in column 3. alist2 collects the distinct names with their colors from row 1 on, with
        ' room for ten.
        ReDim alist(2, 4)
        ReDim alist2(10, 2)

        Dim regis As New regispuntosTrack

        Dim tamanotexto_base As Double
        Dim nveces As Integer
        Dim contador As Integer

        Dim rad As Single
        Dim TP As Single
        Dim i As Integer

        Dim direcDXF As String
        Dim frag As String
        Dim pto As Integer
        Dim Fichero_acceso As Integer
        Dim rep As Integer

        ' A and B are read once and used for both the markers and the labels.
        oTrack.obtenerCoordenadas_A(xxA, yyA, zzA)
        oTrack.obtenerCoordenadas_B(xxB, yyB, zzB)

        '------------------------------
        If ok = True Then

            '-directorio de trabajo
            ' ---------------------------------------------------------------------------

            direcDXF = oProyecto.direccionbase & "\DXFBASE_2.dxf"

            '----------------------------------------------------------------------
            ' 1-  Tabla  de  rutinas
            contador = 0
            Fichero_acceso = FreeFile()
            ' pto is the number of alist rows scanned into layers.
            pto = 2
            FileOpen(Fichero_acceso, direcDXF, OpenMode.Input)

            '------------------------------------------------
            numfichDXF = FreeFile()
            ' OpenMode.Output creates the file or replaces its contents; replacing an existing
            ' file was already confirmed in eligeNom_Click.
            FileOpen(numfichDXF, nomDXF, OpenMode.Output)
            '-----------------------------------------------

            tamanotexto_base = Val(txtTamañoTexto.Text)
            ' With escala at 1000, rutescalar returns x / 1000 * 1000, so coordinates pass
            ' unchanged and escala_texto equals the entered text size; a size of 0.5 stays 0.5.
            escala = 1000
            escala_texto = tamanotexto_base
            escala_texto = (escala_texto * escala) / 1000

            ' Tipos de capas :
            '  Puntos track
            alist(1, 0) = "" : alist(1, 1) = "PUNTOS_TRACK" : alist(1, 2) = "9" : alist(1, 3) = "250" : alist(1, 4) = ""

            ' Ejes AB
            alist(2, 0) = "" : alist(2, 1) = "PUNTOS_AB" : alist(2, 2) = "9" : alist(2, 3) = "10" : alist(2, 4) = ""

            nveces = pto
            contador = 0

            ' Each layer name, trimmed and uppercased, is added to alist2 only if no earlier entry
            ' matches; a match jumps to 9200 and skips it. With the two distinct names here,
            ' contador ends at 2.
            For i = 1 To nveces

                sscapa = alist(i, 1)
                sscolor = alist(i, 3)

                For nn = 1 To contador
                    If Trim(UCase(sscapa)) = Trim(UCase(alist2(nn, 1))) Then
                        GoTo 9200
                    End If
                Next nn

                contador = contador + 1

                alist2(contador, 1) = Trim(UCase(sscapa))
                alist2(contador, 2) = sscolor

9200:
            Next

            ' Layer handles count on from here, so the first layer gets 401.
            incremento = 400

            Do
9299:           reg_codigo = LineInput(Fichero_acceso)
                reg_valor = LineInput(Fichero_acceso)

                ' Inside a TABLE, the next pair names the table. VPORT, LTYPE, STYLE, VIEW, APPID
                ' and DIMSTYLE jump to 9305 and are copied as they are. An unlisted name falls
                ' through to the BLOCKS/ENTITIES test and is then copied too.
                If Trim(reg_codigo) = "0" And Trim(reg_valor) = "TABLE" Then
9300:               PrintLine(numfichDXF, reg_codigo)
                    PrintLine(numfichDXF, reg_valor)

                    reg_codigo = LineInput(Fichero_acceso)
                    reg_valor = LineInput(Fichero_acceso)

                    If Trim(reg_codigo) = "2" And Trim(reg_valor) = "VPORT" Then
                        GoTo 9305

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "LTYPE" Then
                        GoTo 9305

                        '---
                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "LAYER" Then
                        ' The LAYER header pair and the next 36 template lines are copied
                        ' verbatim, then one record per alist2 entry is appended, so the
                        ' template's own layers come first. The 36 must match the template's
                        ' layout; a different template needs a new count.
                        PrintLine(numfichDXF, reg_codigo)
                        PrintLine(numfichDXF, reg_valor)

                        ' 2-  Tabla  de  rutinas
                        For cont = 1 To 36
                            reg_codigo = LineInput(Fichero_acceso)
                            PrintLine(numfichDXF, reg_codigo)
                        Next cont
                        ' ---------------------------------------------------------------

                        '-----------------------------------------------------------------------

                        For i = 1 To contador

                            ' Each layer record takes the next handle, e.g. 401 and then 402.
                            incremento = incremento + 1

                            ' An Integer assigned to registro becomes its digits, so 0 prints as
                            ' "0".
                            registro = 0
                            PrintLine(numfichDXF, registro)
                            registro = "LAYER"
                            PrintLine(numfichDXF, registro)
                            registro = 5
                            PrintLine(numfichDXF, registro)
                            registro = Trim(Str(incremento))
                            PrintLine(numfichDXF, registro)
                            registro = 330
                            PrintLine(numfichDXF, registro)
                            registro = "2"
                            PrintLine(numfichDXF, registro)
                            registro = 100
                            PrintLine(numfichDXF, registro)
                            registro = "AcDbSymbolTableRecord"
                            PrintLine(numfichDXF, registro)
                            registro = 100
                            PrintLine(numfichDXF, registro)
                            registro = "AcDbLayerTableRecord"
                            PrintLine(numfichDXF, registro)

                            registro = 2
                            PrintLine(numfichDXF, registro)
                            ' Layer name, already trimmed and uppercased during deduplication.
                            registro = alist2(i, 1)
                            PrintLine(numfichDXF, registro)

                            registro = 70
                            PrintLine(numfichDXF, registro)
                            registro = "0"
                            PrintLine(numfichDXF, registro)

                            registro = 62
                            PrintLine(numfichDXF, registro)
                            ' Color from alist column 3: 250 for PUNTOS_TRACK and 10 for
                            ' PUNTOS_AB.
                            registro = alist2(i, 2)
                            PrintLine(numfichDXF, registro)

                            registro = 6
                            PrintLine(numfichDXF, registro)
                            registro = "Continuous"
                            PrintLine(numfichDXF, registro)

                            registro = 370
                            PrintLine(numfichDXF, registro)
                            registro = "-3"
                            PrintLine(numfichDXF, registro)

                            registro = 390
                            PrintLine(numfichDXF, registro)
                            registro = "F"
                            PrintLine(numfichDXF, registro)

                            registro = 1001
                            PrintLine(numfichDXF, registro)
                            registro = "AcAecLayerStandard"
                            PrintLine(numfichDXF, registro)

                            registro = 1000
                            PrintLine(numfichDXF, registro)
                            registro = ""
                            PrintLine(numfichDXF, registro)

                            registro = 1000
                            PrintLine(numfichDXF, registro)
                            registro = ""
                            PrintLine(numfichDXF, registro)
                        Next

                        ' ---------------------------------------------------------------
                        Continue Do

                        '----------------

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "STYLE" Then
                        GoTo 9305

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "VIEW" Then
                        GoTo 9305

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "APPID" Then
                        GoTo 9305

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "DIMSTYLE" Then
                        GoTo 9305

                    ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "BLOCK_RECORD" Then

                        ' BLOCK_RECORD: the header pair plus the next 56 template lines are copied
                        ' in one go, and then the loop resumes; the count is tied to the template.
                        PrintLine(numfichDXF, reg_codigo)
                        PrintLine(numfichDXF, reg_valor)
                        For cont = 1 To 56
                            reg_codigo = LineInput(Fichero_acceso)
                            PrintLine(numfichDXF, reg_codigo)
                        Next cont
                        Continue Do
                        ' ----------------------------------------------------
                    End If
                End If

                ' This test also sees pairs read at the top of a pass, not only after a TABLE. At
                ' BLOCKS, the pair plus 122 following lines are copied verbatim, a count tied to
                ' the template.
                If Trim(reg_codigo) = "2" And Trim(reg_valor) = "BLOCKS" Then
                    PrintLine(numfichDXF, reg_codigo)
                    PrintLine(numfichDXF, reg_valor)
                    For cont = 1 To 122
                        reg_codigo = LineInput(Fichero_acceso)
                        PrintLine(numfichDXF, reg_codigo)
                    Next cont
                    Continue Do

                    '-------------------------------------


                ElseIf Trim(reg_codigo) = "2" And Trim(reg_valor) = "ENTITIES" Then

                    ' The generated entities go right after the ENTITIES header; the loop then
                    ' copies the rest of that section from the template unchanged.
                    PrintLine(numfichDXF, reg_codigo)
                    PrintLine(numfichDXF, reg_valor)

                    ' Entity handles restart at 601, apart from the layer handles, which begin at
                    ' 401.
                    incremento = 600

                    altura_texto = tamanotexto_base

                    TP = 1

                    ' With TP = 1, rad = cos(0.785398) ≈ 0.7071, so the diagonal endpoints at
                    ' (±0.7071, ±0.7071) lie at distance 1 from the center: each X drawn at A and
                    ' B fits exactly inside the radius-1 circle drawn there.
                    rad = TP * Math.Cos(0.785398)


                    Call rutescalar(escala, xxA, yyA, zzA, xx2, yy2, zz2)
                    ' Str always uses a period as the decimal separator and puts a leading space
                    ' before non-negative numbers.
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : radio_circulo = Str(TP)
                    Call circulo_2000(sscapa, xx1p, yy1P, zz1p, radio_circulo)

                    Call rutescalar(escala, xxB, yyB, zzB, xx2, yy2, zz2)
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : radio_circulo = Str(TP)
                    Call circulo_2000(sscapa, xx1p, yy1P, zz1p, radio_circulo)


                    ' Two diagonals per point, drawn lower-left to upper-right and then upper-left
                    ' to lower-right, first around A and then around B.
                    Call rutescalar(escala, xxA - rad, yyA - rad, zzA, xx2, yy2, zz2)
                    Call rutescalar(escala, xxA + rad, yyA + rad, zzA, xx3, yy3, zz3)
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                    Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)

                    Call rutescalar(escala, xxA - rad, yyA + rad, zzA, xx2, yy2, zz2)
                    Call rutescalar(escala, xxA + rad, yyA - rad, zzA, xx3, yy3, zz3)
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                    Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)

                    Call rutescalar(escala, xxB - rad, yyB - rad, zzB, xx2, yy2, zz2)
                    Call rutescalar(escala, xxB + rad, yyB + rad, zzB, xx3, yy3, zz3)
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                    Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)

                    Call rutescalar(escala, xxB - rad, yyB + rad, zzB, xx2, yy2, zz2)
                    Call rutescalar(escala, xxB + rad, yyB - rad, zzB, xx3, yy3, zz3)
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                    Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)


                    ' Labels sit 0.6 × text size up and right of each point, with the entered size
                    ' as their height; with a size of 0.5 the label starts 0.3 units off in both x
                    ' and y.
                    Call rutescalar(escala, (xxA + (0.6 * escala_texto)), (yyA + (0.6 * escala_texto)), zzA, xx2, yy2, zz2)
                    frag = "A"
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2)
                    Call rutina_texto_2000(sscapa, frag, xx1p, yy1P, zz1p, altura_texto)

                    Call rutescalar(escala, (xxB + (0.6 * escala_texto)), (yyB + (0.6 * escala_texto)), zzB, xx2, yy2, zz2)
                    frag = "B"
                    sscapa = "PUNTOS_AB" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2)
                    Call rutina_texto_2000(sscapa, frag, xx1p, yy1P, zz1p, altura_texto)
                    '============================================================================

9400:               For i = 0 To alist4.Count - 1

                        ' Track points are drawn in alist4 order. The three checkboxes are
                        ' independent, so a point can get a circle, a plus and an X together, or
                        ' nothing if none is checked; A and B are drawn either way.
                        regis = alist4(i)

                        xx1 = regis.coorx
                        yy1 = regis.coory
                        zz1 = regis.coorz

                        If punto_circulo.Checked = True Then
                            ' Circle of radius 0.15 around the point.
                            TP = 0.15
                            Call rutescalar(escala, xx1, yy1, zz1, xx2, yy2, zz2)
                            sscapa = "PUNTOS_TRACK" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : radio_circulo = Str(TP)
                            Call circulo_2000(sscapa, xx1p, yy1P, zz1p, radio_circulo)

                        End If
                        If punto_cruz.Checked = True Then
                            ' Plus sign: horizontal and vertical segments 0.3 long, centered on
                            ' the point, with ends on the 0.15 circle.
                            rad = 0.15
                            Call rutescalar(escala, xx1 - (rad), yy1, zz1, xx2, yy2, zz2)
                            Call rutescalar(escala, xx1 + (rad), yy1, zz1, xx3, yy3, zz3)
                            sscapa = "PUNTOS_TRACK" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                            Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)

                            Call rutescalar(escala, xx1, yy1 + (rad), zz1, xx2, yy2, zz2)
                            Call rutescalar(escala, xx1, yy1 - (rad), zz1, xx3, yy3, zz3)
                            sscapa = "PUNTOS_TRACK" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                            Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)


                        End If
                        If punto_aspa.Checked = True Then
                            ' X sign: offsets of 0.15 on both axes give half-diagonals of about
                            ' 0.212, which reach beyond the 0.15 circle.
                            rad = 0.15
                            Call rutescalar(escala, xx1 - (rad), yy1 - (rad), zz1, xx2, yy2, zz2)
                            Call rutescalar(escala, xx1 + (rad), yy1 + (rad), zz1, xx3, yy3, zz3)
                            sscapa = "PUNTOS_TRACK" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                            Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)

                            Call rutescalar(escala, xx1 - (rad), yy1 + (rad), zz1, xx2, yy2, zz2)
                            Call rutescalar(escala, xx1 + (rad), yy1 - (rad), zz1, xx3, yy3, zz3)
                            sscapa = "PUNTOS_TRACK" : xx1p = Str(xx2) : yy1P = Str(yy2) : zz1p = Str(zz2) : xx2p = Str(xx3) : yy2P = Str(yy3) : zz2p = Str(zz3)
                            Call recta_2000(sscapa, xx1p, yy1P, zz1p, xx2p, yy2P, zz2p)
                        End If

                    Next
                    ' After the generated entities, the loop goes back to copying template pairs.
                    Continue Do
                End If

                '---------------------------------------------------------------
9305:           PrintLine(numfichDXF, reg_codigo)
                ' Copies the current pair unchanged, for every pair not handled above and for the
                ' GoTo 9305 jumps; the loop ends once the template's end is reached after a full
                ' pair.
                PrintLine(numfichDXF, reg_valor)

            Loop Until EOF(Fichero_acceso)

            ' ------------------------------------------

9600:       FileClose(Fichero_acceso)
            ' ------------------------------------------
            FileClose(numfichDXF)

            ' Completion notice; the form then closes.
            Call mensaje(frase3, "A", frase0, rep)

            Me.Hide()
            Me.Close()

        End If

    End Sub
    '======================================================
    Private Sub rutescalar(ByVal escala As Double, ByVal x As Double, ByVal y As Double, ByVal z As Double, ByRef xe As Double, ByRef ye As Double, ByRef ze As Double)
        ' Divides x and y by escala and multiplies by 1000, leaving z untouched. With escala 1000,
        ' 2500.0 stays 2500.0; with 500 it would become 5000.0, and escala 0 gives infinities.
        xe = x / escala * 1000
        ye = y / escala * 1000
        ze = z
    End Sub

    '=====================================================
    Private Sub punto_punto_2000(ByVal sscapa As String, ByVal xx1p As String, ByVal yy1P As String, ByVal zz1p As String)
        ' Writes a POINT with handle, layer and x, y under codes 10 and 20; z goes through
        ' rutpunto but is not written.
        Call rutpunto(xx1p)
        Call rutpunto(yy1P)
        Call rutpunto(zz1p)

        ' Bumped before writing so each entity gets a fresh handle.
        incremento = incremento + 1
        Dim registro As String = 0 : PrintLine(numfichDXF, registro)
        registro = "POINT" : PrintLine(numfichDXF, registro)
        registro = 5 : PrintLine(numfichDXF, registro)
        registro = Trim(Str(incremento)) : PrintLine(numfichDXF, registro)
        registro = 330 : PrintLine(numfichDXF, registro)
        registro = "1F" : PrintLine(numfichDXF, registro)
        registro = 100 : PrintLine(numfichDXF, registro)
        registro = "AcDbEntity" : PrintLine(numfichDXF, registro)

        registro = 8
        PrintLine(numfichDXF, registro)
        registro = sscapa
        PrintLine(numfichDXF, registro)

        registro = 100
        PrintLine(numfichDXF, registro)
        registro = "AcDbPoint"
        PrintLine(numfichDXF, registro)

        registro = 10
        PrintLine(numfichDXF, registro)
        registro = xx1p
        PrintLine(numfichDXF, registro)

        registro = 20
        PrintLine(numfichDXF, registro)
        registro = yy1P
        PrintLine(numfichDXF, registro)

    End Sub
    '----------------------------------------------------------------------

    Private Sub circulo_2000(ByVal sscapa As String, ByVal xx1p As String, ByVal yy1P As String, ByVal zz1p As String, ByVal radio As String)
        ' CIRCLE with its center under 10/20/30 and the radius under 40; the radius text is
        ' written as received, without rutpunto.
        Call rutpunto(xx1p)
        Call rutpunto(yy1P)
        Call rutpunto(zz1p)

        incremento = incremento + 1

        Dim registro As String = 0 : PrintLine(numfichDXF, registro)
        registro = "CIRCLE" : PrintLine(numfichDXF, registro)
        registro = 5 : PrintLine(numfichDXF, registro)
        registro = Trim(Str(incremento)) : PrintLine(numfichDXF, registro)
        registro = 330 : PrintLine(numfichDXF, registro)
        registro = "1F" : PrintLine(numfichDXF, registro)
        registro = 100 : PrintLine(numfichDXF, registro)
        registro = "AcDbEntity" : PrintLine(numfichDXF, registro)

        registro = 8
        PrintLine(numfichDXF, registro)
        registro = sscapa
        PrintLine(numfichDXF, registro)

        registro = 100
        PrintLine(numfichDXF, registro)
        registro = "AcDbCircle"
        PrintLine(numfichDXF, registro)

        registro = 10
        PrintLine(numfichDXF, registro)
        registro = xx1p
        PrintLine(numfichDXF, registro)

        registro = 20
        PrintLine(numfichDXF, registro)
        registro = yy1P
        PrintLine(numfichDXF, registro)

        registro = 30
        PrintLine(numfichDXF, registro)
        registro = zz1p
        PrintLine(numfichDXF, registro)

        registro = 40
        PrintLine(numfichDXF, registro)
        registro = radio
        PrintLine(numfichDXF, registro)

    End Sub
    Private Sub rutina_texto_2000(ByVal sscapa As String, ByVal sstexto As String, ByVal xx1p As String, ByVal yy1P As String, ByVal zz1p As String, ByVal tama As String)

        ' TEXT at insertion x, y (10, 20) with height 40 and the string under code 1; z is not
        ' written. tama arrives as the Double height converted to text.
        Call rutpunto(xx1p)
        Call rutpunto(yy1P)
        Call rutpunto(zz1p)
        Call rutpunto(tama)

        incremento = incremento + 1
        Dim registro As String = 0 : PrintLine(numfichDXF, registro) 'text
        registro = "TEXT" : PrintLine(numfichDXF, registro)
        registro = 5 : PrintLine(numfichDXF, registro)
        registro = Trim(Str(incremento)) : PrintLine(numfichDXF, registro)
        registro = 330 : PrintLine(numfichDXF, registro)
        registro = "1F" : PrintLine(numfichDXF, registro)
        registro = 100 : PrintLine(numfichDXF, registro)
        registro = "AcDbEntity" : PrintLine(numfichDXF, registro)

        registro = 8
        PrintLine(numfichDXF, registro)
        registro = sscapa
        PrintLine(numfichDXF, registro)

        registro = 100
        PrintLine(numfichDXF, registro)
        registro = "AcDbText"
        PrintLine(numfichDXF, registro)


        registro = 10
        PrintLine(numfichDXF, registro)
        registro = xx1p
        PrintLine(numfichDXF, registro)

        registro = 20
        PrintLine(numfichDXF, registro)
        registro = yy1P
        PrintLine(numfichDXF, registro)

        registro = 40
        PrintLine(numfichDXF, registro)
        registro = tama
        PrintLine(numfichDXF, registro)

        registro = 1
        PrintLine(numfichDXF, registro)
        registro = sstexto
        PrintLine(numfichDXF, registro)

        ' A second AcDbText marker ends the record, with no codes after it.
        registro = 100
        PrintLine(numfichDXF, registro)
        registro = "AcDbText"
        PrintLine(numfichDXF, registro)

    End Sub
    '=====================================================================
    Private Sub recta_2000(ByVal sscapa As String, ByVal xx1p As String, ByVal yy1P As String, ByVal zz1p As String, ByVal xx2p As String, ByVal yy2P As String, ByVal zz2p As String)
        ' LINE from (10, 20, 30) to (11, 21, 31); all six coordinates go through rutpunto first.
        Call rutpunto(xx1p)
        Call rutpunto(yy1P)
        Call rutpunto(zz1p)

        Call rutpunto(xx2p)
        Call rutpunto(yy2P)
        Call rutpunto(zz2p)

        incremento = incremento + 1
        Dim registro As String = 0 : PrintLine(numfichDXF, registro)
        registro = "LINE" : PrintLine(numfichDXF, registro)
        registro = 5 : PrintLine(numfichDXF, registro)
        registro = Trim(Str(incremento)) : PrintLine(numfichDXF, registro)
        registro = 330 : PrintLine(numfichDXF, registro)
        ' The owner value written here is "22", unlike the "1F" used by the POINT, CIRCLE and TEXT
        ' writers.
        registro = "22" : PrintLine(numfichDXF, registro)
        registro = 100 : PrintLine(numfichDXF, registro)
        registro = "AcDbEntity" : PrintLine(numfichDXF, registro)

        registro = 8
        PrintLine(numfichDXF, registro)
        registro = sscapa
        PrintLine(numfichDXF, registro)

        registro = 100
        PrintLine(numfichDXF, registro)
        registro = "AcDbLine"
        PrintLine(numfichDXF, registro)

        registro = 10
        PrintLine(numfichDXF, registro)
        registro = xx1p
        PrintLine(numfichDXF, registro)

        registro = 20
        PrintLine(numfichDXF, registro)
        registro = yy1P
        PrintLine(numfichDXF, registro)

        registro = 30
        PrintLine(numfichDXF, registro)
        registro = zz1p
        PrintLine(numfichDXF, registro)

        registro = 11
        PrintLine(numfichDXF, registro)
        registro = xx2p
        PrintLine(numfichDXF, registro)

        registro = 21
        PrintLine(numfichDXF, registro)
        registro = yy2P
        PrintLine(numfichDXF, registro)

        registro = 31
        PrintLine(numfichDXF, registro)
        registro = zz2p
        PrintLine(numfichDXF, registro)

    End Sub

End Class
