' The program's start: runs the update notice built with its default constructor.
Module Program
    Sub Main()
        Application.Run(New Actualizaciones.frmAviso())
    End Sub
End Module
