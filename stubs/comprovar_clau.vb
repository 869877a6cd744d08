' STAND-IN for the maker's licence check, which can't be had. It never accepts a key: clau becomes
' "NoClau" when no key is given and "NoBo" otherwise, so the program always runs as DEMO.
Public Module Modulo_Licencia
    Public Sub comprovar_clau(ByRef clau As String)
        If clau = "" Then
            clau = "NoClau"
        Else
            clau = "NoBo"
        End If
    End Sub
End Module
