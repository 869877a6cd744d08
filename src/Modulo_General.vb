''' <summary>
''' Estado compartido y rutinas comunes de los formularios y de cTrack.
''' </summary>
Public Module Modulo_General

    Public Structure regispuntosTrack
        Public coorx As Double
        Public coory As Double
        Public coorz As Double
    End Structure

    Public oProyecto As New cProyecto
    Public oTrack As New cTrack
    ' Puntos del track actual (regispuntosTrack), en el orden del fichero.
    Public alist4 As New ArrayList
    Public xminpuntosTrack, yminpuntosTrack, xmaxpuntosTrack, ymaxpuntosTrack As Double
    Public escala As Double
    ' Lineas del resumen, de Form_nomTrack a Form_resumen.
    Public vcadena111, vcadena222, vcadena333, vcadena444, vcadena555, vcadena666, vcadena777, vcadena888 As String

    Public Sub hallar_minmaxPuntosTrack(ByVal lista As ArrayList, ByRef xmin As Double, ByRef ymin As Double, ByRef xmax As Double, ByRef ymax As Double)
        Dim regis As regispuntosTrack
        For i = 0 To lista.Count - 1
            regis = lista(i)
            If i = 0 Or regis.coorx < xmin Then xmin = regis.coorx
            If i = 0 Or regis.coory < ymin Then ymin = regis.coory
            If i = 0 Or regis.coorx > xmax Then xmax = regis.coorx
            If i = 0 Or regis.coory > ymax Then ymax = regis.coory
        Next i
    End Sub

    Public Sub halla_path(ByVal fichero As String, ByRef ruta As String)
        ruta = IO.Path.GetDirectoryName(fichero)
    End Sub

    ''' <summary>
    ''' tipo "SN" pregunta Si/No (respuesta 6 o 7); "A" solo avisa.
    ''' </summary>
    Public Sub mensaje(ByVal texto As String, ByVal tipo As String, ByVal titulo As String, ByRef respuesta As Integer)
        If tipo = "SN" Then
            respuesta = MsgBox(texto, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, titulo)
        Else
            respuesta = MsgBox(texto, MsgBoxStyle.Information, titulo)
        End If
    End Sub

    ''' <summary>
    ''' Texto de una etiqueta de un formulario, de las lineas "formulario;clave;texto" de idioma.txt.
    ''' </summary>
    Public Function leeretiqueta(ByVal formulario As String, ByVal clave As String) As String
        Dim campos() As String
        For Each linea In IO.File.ReadAllLines(IO.Path.Combine(oProyecto.direccionbase, "idioma.txt"))
            campos = Split(linea, ";", 3)
            If campos.Length = 3 AndAlso campos(0) = formulario AndAlso campos(1) = clave Then Return campos(2)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' tipo "a" deja el texto a la izquierda, "d" a la derecha.
    ''' </summary>
    Public Sub añadir_espacios(ByRef texto As String, ByVal longitud As Integer, ByVal tipo As String)
        If tipo = "d" Then
            texto = texto.PadLeft(longitud)
        Else
            texto = texto.PadRight(longitud)
        End If
    End Sub

    Public Sub rutpunto(ByRef valor As String)
        valor = Replace(valor, ",", ".")
    End Sub

End Module
