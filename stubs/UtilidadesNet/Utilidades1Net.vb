' Licence stand-in: UtilidadesNet.Utilidades1Net is the maker's licence and item-limit check,
' which reads licence records that can't be had. This stand-in ALWAYS REFUSES: the licence type
' is never 3 (the type that skips the date check), the date check always fails and the item limit
' is always reached. No key, setting, date or start passes it.
Namespace Global.UtilidadesNet

    Public Class Utilidades1Net

        Public Sub New(ByVal conexion As ConexionNet, ByVal disco As String, ByVal proc As String, ByVal nombreBD As String, ByVal ruta As String)
        End Sub

        Public Function ObtenerTipoLic() As String
            Return "0"
        End Function

        Public Function ComprobarFechas(ByVal tipoLicencia As String) As Boolean
            Return False
        End Function

        Public Function ComprobarLimiteItems(ByVal mensaje As String, ByVal fecha As Date) As Boolean
            Return True
        End Function

    End Class

End Namespace
