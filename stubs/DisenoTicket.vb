' Plain stand-in for the maker's DisenoTicket printing library: the ticket printer and the cash
' drawer are devices, so each ticket it would print and each drawer opening is written, with
' the values it was given, as a line of datos/impresora.txt beside the exe.
Imports UtilidadesNet

Namespace Global.DisenoTicket

    Public Class Imprimir

        Public Sub New(ByVal conexion As ConexionNet, ByVal proc As String, ByVal decimales As Integer, ByVal copia As Integer, ByVal copias As Integer, ByVal previsualizar As Boolean)
        End Sub

        Public Sub ImpresionEntrada(ByVal secuencia As Integer, ByVal numVenta As String, ByVal entrada As String)
            Escribir("ENTRADA", secuencia, numVenta, entrada)
        End Sub

        Public Sub ImpresionRopero(ByVal secuencia As Integer, ByVal numVenta As String, ByVal entrada As String)
            Escribir("ROPERO", secuencia, numVenta, entrada)
        End Sub

        Public Sub ImprimirTicket(ByVal numVenta As String, ByVal secuencia As Integer, ByVal numFactura As Long, ByVal entrega As String, ByVal devolucion As String, ByVal cabecera As String, ByVal impresora As String, ByVal copia As Boolean, ByVal regalo As Boolean, ByVal previsualizar As Boolean)
            Escribir("TICKET", numVenta, secuencia, numFactura, entrega, devolucion, cabecera, impresora)
        End Sub

        Friend Shared Sub Escribir(ByVal ParamArray valores() As Object)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "datos", "impresora.txt"), Date.Now.ToString("s") & "|" & String.Join("|", valores) & Environment.NewLine)
        End Sub

    End Class

    Public Class CajonMonedas

        Public Sub Abrir(ByVal numVenta As String, ByVal impresora As String, ByVal puerto1 As String, ByVal puerto2 As String, ByVal puerto3 As String, ByVal puerto4 As String, ByVal pin As String)
            Imprimir.Escribir("CAJON", numVenta, impresora, puerto1, puerto2, puerto3, puerto4, pin)
        End Sub

    End Class

End Namespace
