' Stand-in for the maker's licence service, which is not here. It answers as a server that
' refuses every licence: no licence type and an expiry date already passed.
Namespace Utilidades
Partial Public Class Utilidades1
    Public Function ObtenerTipoLic() As Integer
        Return 0
    End Function

    Public Function ObtenerFechaCaducidad() As DateTime
        Return DateTime.MinValue
    End Function
End Class
End Namespace
