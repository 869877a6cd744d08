''' <summary>
''' Estado del proyecto: el fichero de track elegido, su carpeta y la carpeta del programa, donde
''' estan sus ficheros de datos (DXFBASE_2.dxf, idioma.txt).
''' </summary>
Public Class cProyecto
    Public nomTrack As String = ""
    Public ruta_Track As String = ""
    Public direccionbase As String = My.Application.Info.DirectoryPath
End Class
