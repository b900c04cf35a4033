' The program's initial variables; this program reads none of them.
Namespace Utilidades
Public Class VariablesIniciales
End Class
End Namespace
