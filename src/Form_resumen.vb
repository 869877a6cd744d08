' Lets the user pick a text file and writes a track summary into it: a title line built from the
' file name, a separator, then eight lines taken from shared strings. Load must run before the
' save button, since it sets the captions and prompts the other handlers use. An existing file is
' overwritten only after the user confirms.
Imports System.IO
Public Class Form_resumen
    ''' <summary>
    ''' Captions and prompts set once in Load; frase1 labels both filter entries.
    ''' </summary>
    Private frase0 As String
    Private frase1 As String
    Private frase2 As String
    Private frase3 As String
    Private frase4 As String

    Private Sub Form_resumen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frase0 = "Atención"
        frase1 = "documento"
        frase2 = "Este fichero Resumen ya existe, ¿Desea sustituirlo?"
        frase3 = "Fichero Resumen generado"
        frase4 = " Resumen Track :  "
    End Sub

    Private Sub eligeNom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eligeNom.Click
        Dim ficheroResumen As String
        Dim ficheroResumen_Break As String
        Dim ret As Integer
        Dim frFich As Integer
        Dim txtNom As String = ""

        ' Allows typing a new file name that does not yet exist.
        dialogoResumen.CheckFileExists = False
        dialogoResumen.FileName = ""
        dialogoResumen.InitialDirectory = oProyecto.ruta_Track
        dialogoResumen.Filter = frase1 & "(.txt)|*.txt|" & frase1 & "(.asc)|*.asc"
        If dialogoResumen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ficheroResumen = dialogoResumen.FileName
            txtFicheroResumen.Text = ficheroResumen

            txtFicheroResumen.BackColor = Color.White
            If IO.File.Exists(ficheroResumen) Then
                mensaje(frase2, "SN", frase0, ret)
                ' A result of 7 cancels, so the existing file stays as it was.
                If ret = 7 Then
                    Exit Sub
                End If
            End If


            frFich = FreeFile()
            ' Output mode replaces any earlier content of the file.
            FileOpen(frFich, ficheroResumen, OpenMode.Output, )
            txtNom = IO.Path.GetFileNameWithoutExtension(ficheroResumen)
            ' The title line uses the name without extension, e.g. C:\x\ruta1.txt gives the track
            ' name ruta1.
            ficheroResumen_Break = frase4 & txtNom & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = "=========================================" & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ' Print adds no line break itself, so each of these eight lines carries its own
            ' vbCrLf.
            ficheroResumen_Break = vcadena111 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena222 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena333 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena444 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena555 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena666 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena777 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            ficheroResumen_Break = vcadena888 & vbCrLf
            Print(frFich, ficheroResumen_Break)
            FileClose(frFich)
            mensaje(frase3, "A", frase0, ret)
            ' Confirms the save, then hides and closes the form.
            Me.Hide()
            Me.Close()

        End If
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
