''' <summary>
''' Answers the program's modal dialogs as a user would: each answer, in order, goes to the next
''' modal form that opens (a message box, a file dialog or one of the program's own forms).
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Private ReadOnly respuestas As New Queue(Of Action(Of Form))
    ''' <summary>The dialogs answered, in the order they were shown.</summary>
    Public ReadOnly atendidos As New List(Of Form)
    Private WithEvents reloj As New Timer With {.Interval = 50}
    Private fallo As Exception

    Public Sub New(ParamArray lista() As Action(Of Form))
        For Each r In lista
            respuestas.Enqueue(r)
        Next
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso Not atendidos.Contains(f) Then
                atendidos.Add(f)
                ' A dialog that the test did not expect is closed, so the test fails instead of hanging.
                ' The answer runs after this tick, so that a dialog it opens is answered in turn.
                Dim respuesta As Action(Of Form) = If(respuestas.Count = 0, Sub(d) d.Close(), respuestas.Dequeue())
                f.BeginInvoke(Sub()
                                  Try
                                      respuesta(f)
                                  Catch ex As Exception
                                      If fallo Is Nothing Then fallo = ex
                                      f.Close()
                                  End Try
                              End Sub)
                Exit For
            End If
        Next
    End Sub

    Public ReadOnly Property Pendientes As Integer
        Get
            Return respuestas.Count
        End Get
    End Property

    ''' <summary>Fails with the first error that an answer met.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
        If fallo IsNot Nothing Then Throw New Exception("Answering a dialog failed", fallo)
    End Sub

    ''' <summary>Clicks the button of that text (Yes, No, OK, or a button of the program's form).</summary>
    Public Shared Function Boton(texto As String) As Action(Of Form)
        Return Sub(f) Pulsar(f, texto)
    End Function

    ''' <summary>Types the path into a file dialog and clicks Open.</summary>
    Public Shared Function Fichero(ruta As String) As Action(Of Form)
        Return Sub(f)
                   Todos(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = ruta
                   Pulsar(f, "Open")
               End Sub
    End Function

    Public Shared Sub Pulsar(f As Control, texto As String)
        Todos(f).OfType(Of Button).First(Function(b) b.Text = texto OrElse b.Name = texto).PerformClick()
    End Sub

    Public Shared Function Control(Of T As Control)(f As Control, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function
End Class

Public Module Ayudas
    Public Function CarpetaTemporal() As String
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "nt_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>A track written by hand: TRK lines (easting, northing, knots, km/h) and a PAB line.</summary>
    Public Function TrackAMano(carpeta As String, nombre As String, puntos As Double(,), pab As String) As String
        Dim ruta = IO.Path.Combine(carpeta, nombre)
        Dim texto As New Text.StringBuilder("CFG,prueba" & vbCrLf)
        For i = 0 To puntos.GetUpperBound(0)
            texto.Append(String.Format(Globalization.CultureInfo.InvariantCulture, "TRK,15/12/2026,10:00:{0:00},{1},{2},5,41.1,2.1,55,0,1,8,0.9,{3},{4}" & vbCrLf, i, puntos(i, 0), puntos(i, 1), puntos(i, 2), puntos(i, 3)))
        Next
        IO.File.WriteAllText(ruta, texto.ToString() & pab & vbCrLf)
        Return ruta
    End Function

    ''' <summary>The main window, shown, with the track opened through its folder button.</summary>
    Public Function AbrirTrack(ruta As String, Optional f As Form_nomTrack = Nothing) As Form_nomTrack
        If f Is Nothing Then
            f = New Form_nomTrack
            f.Show()
        End If
        Using New Dialogos(Dialogos.Fichero(ruta))
            Dialogos.Pulsar(f, "eligeTrack")
        End Using
        Return f
    End Function

    Public Function Resultados(f As Form_nomTrack) As String()
        Dim grid = Dialogos.Control(Of DataGridView)(f, "gridMediciones")
        Return Enumerable.Range(0, 8).Select(Function(r) CStr(grid.Item(1, r).Value)).ToArray()
    End Function

    ' Points 1 to 4: A = 1 and B = 3 give distance sqrt(109), path 5 + 6 = 11 and speeds 4 to 6 knots.
    Public ReadOnly Ruta1 As Double(,) = {{1000, 2000, 4, 7.408}, {1003, 2004, 6, 11.112}, {1003, 2010, 5, 9.26}, {1010, 2010, 3, 5.556}}
    Public Const PAB1 As String = "PAB,1,3,5,6,4,9.26,11.112,7.408,10.44,11,,,,,"
End Module
