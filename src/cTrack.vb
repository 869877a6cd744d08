''' <summary>
''' Holds a GPS track as an ordered list of points, loaded from and appended to a comma-separated
''' log file, and computes statistics between two marked points A and B. ImportTrackData reads TRK
''' lines into points and a PAB line into the stored A/B results. InsertTrackPoint adds a live point
''' to memory and at once appends it to the file as a TRK line. GuardaPuntoA and GuardaPuntoB mark
''' the latest point, then calculoDistanciaRecorrido_AB and obtenerVelocidades_AB work on the points
''' between the marks. The speeds reach the fields only through SaveVelocidades_AB, and
''' SavePointAB_calculos writes every result as one PAB line that a later import reads back.
''' </summary>
Public Class cTrack
    Public m_FicheroTrack As String = ""
    ''' <summary>
    ''' cTrackPoint objects in insertion order, which is file order on import. Collection is
    ''' 1-based, so valid positions run from 1 to Count, and the A/B indices refer to these
    ''' positions.
    ''' </summary>
    Private m_ListaPuntos As New Collection
    ''' <summary>
    ''' Set to True by ImportTrackData as soon as the file gave at least one point; nothing shown
    ''' sets it back to False.
    ''' </summary>
    Public m_Enabled As Boolean = False
    Public m_Finalizado As Boolean = False

    'Grupo de lecturas en tiempo real
    Private m_Velocidad_Instantanea_Nudos As Double = 0
    Private m_Velocidad_Media_Nudos As Double = 0
    Private m_Velocidad_Maxima_Nudos As Double = 0
    Private m_Velocidad_Minima_Nudos As Double = 0
    Private m_Velocidad_Instantanea_KmH As Double = 0
    Private m_Velocidad_Media_KmH As Double = 0
    Private m_Velocidad_Maxima_KmH As Double = 0
    Private m_Velocidad_Minima_KmH As Double = 0
    'Grupo de recorrido de puntos en A y B
    Private m_Distancia_AB As Double = 0
    Private m_Evento_A_Hora As String
    Private m_Evento_A_Fecha As String
    ''' <summary>
    ''' 1-based position of point A in m_ListaPuntos. It starts at -1 and becomes 0 after
    ''' borrar_evento_AB; every method that checks it treats any value not greater than 0 as unset.
    ''' </summary>
    Private m_Evento_A_NumPuntoTrack As Integer = -1
    Private m_Evento_B_Hora As String
    Private m_Evento_B_Fecha As String
    Private m_Evento_B_NumPuntoTrack As Integer = -1
    Private m_Recorrido_AB As Double = 0

    Public Sub New()
        m_Evento_A_Fecha = ""
        m_Evento_A_Hora = ""
        m_Evento_B_Fecha = ""
        m_Evento_B_Hora = ""
    End Sub

    ''' <summary>
    ''' Loads the whole file at once; the track counts as finished only when that load produced at
    ''' least one point.
    ''' </summary>
    Public Sub New(ByVal FicheroLogTrack As String)
        m_FicheroTrack = FicheroLogTrack
        m_Evento_A_Fecha = ""
        m_Evento_A_Hora = ""
        m_Evento_B_Fecha = ""
        m_Evento_B_Hora = ""
        ImportTrackData()
        If m_ListaPuntos.Count > 0 Then
            m_Finalizado = True
        Else
            m_Finalizado = False
        End If
    End Sub

    'Metodos para leer datos
    Public Sub ImportTrackData()

        Dim aregis4 As regispuntosTrack
        Dim texto_datos As String
        Dim vlines(10) As String
        Dim i As Integer
        Dim nfile As Integer
        Dim xtrk As Double, ytrk As Double, ztrk As Double
        Dim id_linea As String

        ' A missing file is not an error: the list stays empty and m_Enabled stays False.
        If Not System.IO.File.Exists(m_FicheroTrack) Then Exit Sub

        ' FreeFile returns a file number not in use, and the file is closed at the end of this
        ' method, so the number is not kept.
        nfile = FreeFile()
        FileOpen(nfile, m_FicheroTrack, OpenMode.Input)

        Do
            'IMPORTADO DE DATOS PROPIOS DEL FICHERO DE TRACK
            texto_datos = LineInput(nfile)
            texto_datos = Trim(texto_datos)

            ' Fields are split on commas only, so no field may itself contain a comma; vlines(0)
            ' is the record tag.
            vlines = Split(texto_datos, ",")

            id_linea = vlines(0)
            Select Case id_linea

                Case "CFG"
                    'No aporta nada de momento

                Case "TRK"
                    ' A TRK line must have at least 15 fields (indices 0 to 14), date first and
                    ' time second. Val turns an empty or non-numeric field into 0.
                    InsertPoint(vlines(2), vlines(1), Val(vlines(3)), Val(vlines(4)), Val(vlines(5)), _
                                            Val(vlines(6)), Val(vlines(7)), Val(vlines(8)), Val(vlines(9)), _
                                            Val(vlines(10)), Val(vlines(11)), Val(vlines(12)), Val(vlines(13)), Val(vlines(14)))
                ' PAB is the record written by SavePointAB_calculos, with fields in the same
                ' order: A, B, mean/max/min knots, mean/max/min km/h, straight distance, path
                ' length. If a file holds several PAB lines, the last one read wins.
                Case "PAB"
                    'Punto A
                    m_Evento_A_NumPuntoTrack = Val(vlines(1))
                    m_Evento_B_NumPuntoTrack = Val(vlines(2))
                    m_Velocidad_Media_Nudos = Val(vlines(3))
                    m_Velocidad_Maxima_Nudos = Val(vlines(4))
                    m_Velocidad_Minima_Nudos = Val(vlines(5))
                    m_Velocidad_Media_KmH = Val(vlines(6))
                    m_Velocidad_Maxima_KmH = Val(vlines(7))
                    m_Velocidad_Minima_KmH = Val(vlines(8))
                    m_Distancia_AB = Val(vlines(9))
                    m_Recorrido_AB = Val(vlines(10))

            End Select

        Loop Until EOF(nfile)

        FileClose(nfile)

        ' The screen bounds are rebuilt only when points were loaded; with an empty file alist4
        ' keeps whatever it held before.
        If m_ListaPuntos.Count <> 0 Then
            m_Enabled = True

            'Recalcular los minimos y maximos de la pantalla
            alist4.Clear()
            For i = 1 To m_ListaPuntos.Count
                m_ListaPuntos.Item(i).GetData_UTM(xtrk, ytrk, ztrk)
                aregis4.coorx = xtrk
                aregis4.coory = ytrk
                aregis4.coorz = ztrk
                alist4.Add(aregis4)
            Next i
            hallar_minmaxPuntosTrack(alist4, xminpuntosTrack, yminpuntosTrack, xmaxpuntosTrack, ymaxpuntosTrack)
        End If

    End Sub

    ''' <summary>
    ''' Builds a point from geographic values only, passing 0 for all three UTM coordinates of the
    ''' cTrackPoint.
    ''' </summary>
    Private Sub InsertRAWPoint(ByVal Hora As String, ByVal Fecha As String, ByVal WGS84_Latitude As Double, ByVal WGS84_Longitude As Double, ByVal WGS84_EllipsoidalHeight As Double, _
                           ByVal Heading As Double, ByVal GPS_Status As Integer, ByVal GPS_Sats As Integer, ByVal GPS_Hdop As Double, ByVal GPS_Speed_Knots As Double, ByVal GPS_Speed_KmH As Double)
        Dim aux_punto As cTrackPoint

        aux_punto = New cTrackPoint(Fecha, Hora, 0, 0, 0, WGS84_Latitude, WGS84_Longitude, WGS84_EllipsoidalHeight, Heading, GPS_Status, GPS_Sats, GPS_Hdop, GPS_Speed_Knots, GPS_Speed_KmH)
        m_ListaPuntos.Add(aux_punto)
    End Sub

    ''' <summary>
    ''' Adds to memory only; it does not touch the file. ImportTrackData uses it so that reading a
    ''' file does not append the same points to it again.
    ''' </summary>
    Private Sub InsertPoint(ByVal Hora As String, ByVal Fecha As String, ByVal UTM_Easting As Double, ByVal UTM_Northing As Double, ByVal UTM_Elevation As Double, _
                            ByVal WGS84_Latitude As Double, ByVal WGS84_Longitude As Double, ByVal WGS84_EllipsoidalHeight As Double, _
                           ByVal Heading As Double, ByVal GPS_Status As Integer, ByVal GPS_Sats As Integer, ByVal GPS_Hdop As Double, ByVal GPS_Speed_Knots As Double, ByVal GPS_Speed_KmH As Double)
        Dim aux_punto As cTrackPoint

        aux_punto = New cTrackPoint(Fecha, Hora, UTM_Easting, UTM_Northing, UTM_Elevation, WGS84_Latitude, WGS84_Longitude, WGS84_EllipsoidalHeight, Heading, GPS_Status, GPS_Sats, GPS_Hdop, GPS_Speed_Knots, GPS_Speed_KmH)
        m_ListaPuntos.Add(aux_punto)
    End Sub

    Public Sub InsertTrackPoint(ByVal Hora As String, ByVal Fecha As String, ByVal UTM_Easting As Double, ByVal UTM_Northing As Double, ByVal UTM_Elevation As Double, _
                            ByVal WGS84_Latitude As Double, ByVal WGS84_Longitude As Double, ByVal WGS84_EllipsoidalHeight As Double, _
                           ByVal Heading As Double, ByVal GPS_Status As Integer, ByVal GPS_Sats As Integer, ByVal GPS_Hdop As Double, ByVal GPS_Speed_Knots As Double, ByVal GPS_Speed_KmH As Double)

        ' The point goes into the list before it is written, so a failure while writing still
        ' leaves it in memory.
        InsertPoint(Hora, Fecha, UTM_Easting, UTM_Northing, UTM_Elevation, WGS84_Latitude, WGS84_Longitude, WGS84_EllipsoidalHeight, Heading, GPS_Status, GPS_Sats, GPS_Hdop, GPS_Speed_Knots, GPS_Speed_KmH)
        SaveTrackPoint(Hora, Fecha, UTM_Easting, UTM_Northing, UTM_Elevation, WGS84_Latitude, WGS84_Longitude, WGS84_EllipsoidalHeight, Heading, GPS_Status, GPS_Sats, GPS_Hdop, GPS_Speed_Knots, GPS_Speed_KmH)

    End Sub

    Private Sub SaveTrackPoint(ByVal Hora As String, ByVal Fecha As String, ByVal UTM_Easting As Double, ByVal UTM_Northing As Double, ByVal UTM_Elevation As Double, _
                           ByVal WGS84_Latitude As Double, ByVal WGS84_Longitude As Double, ByVal WGS84_EllipsoidalHeight As Double, _
                           ByVal Heading As Double, ByVal GPS_Status As Integer, ByVal GPS_Sats As Integer, ByVal GPS_Hdop As Double, ByVal GPS_Speed_Knots As Double, ByVal GPS_Speed_KmH As Double)
        Dim n_file As Integer, texto As String

        'Apertura del fichero en modo insertar al final
        n_file = FreeFile()
        ' Append mode creates the file if it does not exist; the file is opened and closed for
        ' each point, so each point is on disk as soon as this returns.
        FileOpen(n_file, m_FicheroTrack, OpenMode.Append)

        'Para asegurar el orden con la base de datos se almacena siempre UTM para las trazas GPS
        'Fecha,Hora,Easting,Northing,Elevation,Latitude,Longitude,Heading,Status,NumSat,Speed_Nudos,Speed_KmH
        texto = "TRK," & Fecha & "," & Hora & "," & Trim(Str(Math.Round(UTM_Easting, 3))) & "," & Trim(Str(Math.Round(UTM_Northing, 3))) & "," & _
                                                    Trim(Str(Math.Round(UTM_Elevation, 3))) & "," & _
                                                    Trim(Str(Math.Round(WGS84_Latitude, 8))) & "," & Trim(Str(Math.Round(WGS84_Longitude, 8))) & "," & _
                                                    Trim(Str(Math.Round(WGS84_EllipsoidalHeight, 3))) & "," & Trim(Str(Math.Round(Heading, 3))) & "," & _
                                                    Trim(Str(GPS_Status)) & "," & Trim(Str(GPS_Sats)) & "," & Trim(Str(Math.Round(GPS_Hdop, 1))) & "," & _
                                                    Trim(Str(Math.Round(GPS_Speed_Knots, 3))) & "," & Trim(Str(Math.Round(GPS_Speed_KmH, 3))) & vbCrLf

        'Escribimos los datos de texto en el fichero
        Print(n_file, texto)

        'Cerramos el fichero
        FileClose(n_file)

    End Sub

    Public Sub SavePointAB_calculos()
        Dim n_file As Integer, texto As String
        Dim Media_Nudos As Double, Maxima_Nudos As Double, Minima_Nudos As Double
        Dim Media_KmH As Double, Maxima_KmH As Double, Minima_KmH As Double
        Dim Distancia_AB As Double, Recorrido_AB As Double

        ' Rounds to 3 decimals only for the written text; the fields themselves keep full
        ' precision.
        Media_Nudos = Math.Round(m_Velocidad_Media_Nudos, 3)
        Maxima_Nudos = Math.Round(m_Velocidad_Maxima_Nudos, 3)
        Minima_Nudos = Math.Round(m_Velocidad_Minima_Nudos, 3)
        Media_KmH = Math.Round(m_Velocidad_Media_KmH, 3)
        Maxima_KmH = Math.Round(m_Velocidad_Maxima_KmH, 3)
        Minima_KmH = Math.Round(m_Velocidad_Minima_KmH, 3)
        Distancia_AB = Math.Round(m_Distancia_AB, 3)
        Recorrido_AB = Math.Round(m_Recorrido_AB, 3)

        'Apertura del fichero en modo insertar al final
        n_file = FreeFile()
        FileOpen(n_file, m_FicheroTrack, OpenMode.Append)

        ' Speeds are written mean, maximum, minimum, the order the PAB import expects. The five
        ' empty fields after the path length give the record 16 fields.
        texto = "PAB," & Trim(Str(m_Evento_A_NumPuntoTrack)) & "," & Trim(Str(m_Evento_B_NumPuntoTrack)) & "," & _
                         Trim(Str(Media_Nudos)) & "," & Trim(Str(Maxima_Nudos)) & "," & Trim(Str(Minima_Nudos)) & "," & _
                         Trim(Str(Media_KmH)) & "," & Trim(Str(Maxima_KmH)) & "," & Trim(Str(Minima_KmH)) & "," & _
                         Trim(Str(Distancia_AB)) & "," & Trim(Str(Recorrido_AB)) & ",,,,," & vbCrLf

        'Escribimos los datos de texto en el fichero
        Print(n_file, texto)

        'Cerramos el fichero
        FileClose(n_file)

    End Sub

    Public Sub GuardaPuntoA()
        ' Marks A as the most recently added point. With an empty list this stores 0, which the
        ' other methods treat as unset.
        m_Evento_A_NumPuntoTrack = m_ListaPuntos.Count
    End Sub

    Public Sub GuardaPuntoB()
        m_Evento_B_NumPuntoTrack = m_ListaPuntos.Count
    End Sub

    Public Sub LeePuntoAB(ByRef puntoA As Integer, ByRef puntoB As Integer)
        puntoA = m_Evento_A_NumPuntoTrack
        puntoB = m_Evento_B_NumPuntoTrack
    End Sub

    'Metodo para el calculo de la distancia y el recorrido.'
    Public Sub calculoDistanciaRecorrido_AB()
        Dim recorridoAB As Double = 0
        Dim distanciaEntrePuntos As Double
        Dim Easting As Double, Northing As Double, Elevation As Double
        Dim UTM_Easting_A As Double, UTM_Northing_A As Double
        Dim UTM_Easting_X As Double, UTM_Northing_X As Double
        Dim UTM_Easting_Xant As Double, UTM_Northing_Xant As Double
        Dim i As Integer

        'Calculo de la distancia'
        If m_Evento_A_NumPuntoTrack > 0 Then
            ' Coordinates are rounded to the millimetre before the straight-line distance, but the
            ' path loop below uses them unrounded.
            m_ListaPuntos.Item(m_Evento_A_NumPuntoTrack).GetData_UTM(Easting, Northing, Elevation)
            UTM_Easting_A = Math.Round(Easting, 3)
            UTM_Northing_A = Math.Round(Northing, 3)
        End If

        If m_Evento_B_NumPuntoTrack > 0 Then
            m_ListaPuntos.Item(m_Evento_B_NumPuntoTrack).GetData_UTM(Easting, Northing, Elevation)
            UTM_Easting_X = Math.Round(Easting, 3)
            UTM_Northing_X = Math.Round(Northing, 3)
        End If

        ' Straight-line UTM distance A to B. For example A at (100, 200) and B at (103, 204) gives
        ' sqrt(9 + 16) = 5. When one mark is unset, its coordinates stay 0, so the result is the
        ' distance of the other point from (0, 0).
        m_Distancia_AB = Math.Sqrt(Math.Pow(UTM_Easting_A - UTM_Easting_X, 2) + Math.Pow(UTM_Northing_A - UTM_Northing_X, 2))

        'Calculo del recorrido'
        ' When A is not set, the path length is 0.
        If m_Evento_A_NumPuntoTrack > 0 Then
            m_ListaPuntos.Item(m_Evento_A_NumPuntoTrack).GetData_UTM(Easting, Northing, Elevation)
            UTM_Easting_Xant = Easting
            UTM_Northing_Xant = Northing

            ' Adds each segment from A up to B, so the result is the path length along the track.
            ' For example points (0,0), (3,4), (3,10) give 5 + 6 = 11, while the straight distance
            ' is about 10.44. When B is not after A, the loop does not run and the path length is
            ' 0.
            For i = m_Evento_A_NumPuntoTrack + 1 To m_Evento_B_NumPuntoTrack
                m_ListaPuntos.Item(i).GetData_UTM(Easting, Northing, Elevation)
                distanciaEntrePuntos = Math.Sqrt(Math.Pow(Easting - UTM_Easting_Xant, 2) + Math.Pow(Northing - UTM_Northing_Xant, 2))
                recorridoAB = recorridoAB + distanciaEntrePuntos

                UTM_Easting_Xant = Easting
                UTM_Northing_Xant = Northing
            Next
        End If


        m_Recorrido_AB = recorridoAB


    End Sub

    ''' <summary>
    ''' Returns zeros when A is unset, so a caller cannot tell an unset A from a point that is
    ''' really at the origin.
    ''' </summary>
    Public Sub obtenerCoordenadas_A(ByRef UTM_Easting As Double, ByRef UTM_Northing As Double, ByRef UTM_Elevation As Double)

        If m_Evento_A_NumPuntoTrack > 0 Then
            m_ListaPuntos.Item(m_Evento_A_NumPuntoTrack).GetData_UTM(UTM_Easting, UTM_Northing, UTM_Elevation)
        Else
            UTM_Easting = 0
            UTM_Northing = 0
            UTM_Elevation = 0
        End If

    End Sub

    Public Sub obtenerCoordenadas_B(ByRef UTM_Easting As Double, ByRef UTM_Northing As Double, ByRef UTM_Elevation As Double)

        If m_Evento_B_NumPuntoTrack > 0 Then
            m_ListaPuntos.Item(m_Evento_B_NumPuntoTrack).GetData_UTM(UTM_Easting, UTM_Northing, UTM_Elevation)
        Else
            UTM_Easting = 0
            UTM_Northing = 0
            UTM_Elevation = 0
        End If

    End Sub

    ''' <summary>
    ''' Clears only the two indices; the stored distance, path length and speeds keep their last
    ''' values.
    ''' </summary>
    Public Sub borrar_evento_AB()
        m_Evento_A_NumPuntoTrack = 0
        m_Evento_B_NumPuntoTrack = 0
    End Sub

    ''' <summary>
    ''' Returns the stored fields as they stand: speeds only after SaveVelocidades_AB or a PAB
    ''' import, and distance and path length only after calculoDistanciaRecorrido_AB or a PAB
    ''' import.
    ''' </summary>
    Public Sub leer_resultados(ByRef Velocidad_Media_Nudos As Double, ByRef Velocidad_Maxima_Nudos As Double, ByRef Velocidad_Minima_Nudos As Double, _
                                ByRef Velocidad_Media_KmH As Double, ByRef Velocidad_Maxima_KmH As Double, ByRef Velocidad_Minima_KmH As Double, _
                                ByRef Distancia_AB As Double, ByRef Recorrido_AB As Double)

        Velocidad_Media_Nudos = m_Velocidad_Media_Nudos
        Velocidad_Maxima_Nudos = m_Velocidad_Maxima_Nudos
        Velocidad_Minima_Nudos = m_Velocidad_Minima_Nudos
        Velocidad_Media_KmH = m_Velocidad_Media_KmH
        Velocidad_Maxima_KmH = m_Velocidad_Maxima_KmH
        Velocidad_Minima_KmH = m_Velocidad_Minima_KmH
        Distancia_AB = m_Distancia_AB
        Recorrido_AB = m_Recorrido_AB
    End Sub

    'Metodo para obtener las velocidades del punto A al punto B'
    Public Sub obtenerVelocidades_AB(ByRef mediaNudos As Double, ByRef minimaNudos As Double, ByRef maximanudos As Double, _
                                     ByRef mediaKmH As Double, ByRef minimaKmH As Double, ByRef maximaKmH As Double)
        Dim suma_mediaNudos As Double = 0
        Dim suma_mediaKmH As Double = 0
        Dim valor_minimaNudos As Double
        Dim valor_maximaNudos As Double
        Dim valor_minimaKmH As Double
        Dim valor_maximaKmH As Double
        Dim iteraciones As Integer
        Dim i As Integer
        Dim SpeedKnots As Double, SpeedKmH As Double

        ' Point A seeds the minimum and maximum, so the loop needs no sentinel values; A is then
        ' visited again in the loop but only compared, and is added to the sum just once.
        m_ListaPuntos.Item(m_Evento_A_NumPuntoTrack).GetData_Velocidades(SpeedKnots, SpeedKmH)
        valor_minimaNudos = SpeedKnots
        valor_maximaNudos = valor_minimaNudos
        valor_minimaKmH = SpeedKmH
        valor_maximaKmH = valor_minimaKmH


        For i = m_Evento_A_NumPuntoTrack To m_Evento_B_NumPuntoTrack
            m_ListaPuntos.Item(i).GetData_Velocidades(SpeedKnots, SpeedKmH)

            If SpeedKnots < valor_minimaNudos Then
                valor_minimaNudos = SpeedKnots
            End If

            If SpeedKnots > valor_maximaNudos Then
                valor_maximaNudos = SpeedKnots
            End If

            If SpeedKmH < valor_minimaKmH Then
                valor_minimaKmH = SpeedKmH
            End If

            If SpeedKmH > valor_maximaKmH Then
                valor_maximaKmH = SpeedKmH
            End If

            suma_mediaNudos = suma_mediaNudos + SpeedKnots
            suma_mediaKmH = suma_mediaKmH + SpeedKmH
        Next

        ' Counts both end points. For example A = 3 and B = 5 with speeds 4, 6 and 8 knots gives a
        ' mean of 18 / 3 = 6, a minimum of 4 and a maximum of 8.
        iteraciones = m_Evento_B_NumPuntoTrack - m_Evento_A_NumPuntoTrack + 1

        mediaNudos = suma_mediaNudos / iteraciones
        minimaNudos = valor_minimaNudos
        maximanudos = valor_maximaNudos

        mediaKmH = suma_mediaKmH / iteraciones
        minimaKmH = valor_minimaKmH
        maximaKmH = valor_maximaKmH

    End Sub


    ''' <summary>
    ''' Takes minimum before maximum, the same order obtenerVelocidades_AB returns them in, so its
    ''' outputs can be passed straight through.
    ''' </summary>
    Public Sub SaveVelocidades_AB(ByVal mediaNudos As Double, ByVal minimaNudos As Double, ByVal maximanudos As Double, _
                                    ByVal mediaKmH As Double, ByVal minimaKmH As Double, ByVal maximaKmH As Double)

        m_Velocidad_Media_Nudos = mediaNudos
        m_Velocidad_Maxima_Nudos = maximanudos
        m_Velocidad_Minima_Nudos = minimaNudos

        m_Velocidad_Media_KmH = mediaKmH
        m_Velocidad_Maxima_KmH = maximaKmH
        m_Velocidad_Minima_KmH = minimaKmH
    End Sub

End Class
