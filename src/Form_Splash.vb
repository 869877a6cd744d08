' On load, shows the application version, toggles the demo label from the key check's result, and
' keeps the splash above other windows.
Partial Public Class Form_Splash
    Private Sub Form_Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_SoftwareVersion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.MinorRevision
        Dim clau = ""
        comprovar_clau(clau)   'Comprova que l'aplicació es demo o plena
        ' Either of these two results shows the demo label.
        If clau = "NoBo" Or clau = "NoClau" Then
            LabelDemo.Visible = True
        Else
            LabelDemo.Visible = False
        End If
        TopMost = True

    End Sub

End Class
