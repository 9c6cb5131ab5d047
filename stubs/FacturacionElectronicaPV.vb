' Stand-in for the maker's FacturacionElectronicaPV (TicketBAI and VeriFactu electronic invoicing).
' The tax agencies' servers can't be had. Settings come from OPCIONES (opcion, valor1): TicketBAI
' is on when 'TICKETBAI' is 'ACTIVADA', VeriFactu when 'AUTFACT' is; the certificate and company
' data are the rows TBAI_CLAVE, TBAI_CERTIFICADO, TBAI_DNI, TBAI_TLF, TBAI_RAZON, TBAI_CIUDAD,
' TBAI_PROVINCIA and VF_CLAVE, VF_CERTIFICADO, VF_DNI, VF_RAZON. The electronic invoice records
' live in a table of their own. EnviarFacturaPV_R / EnviarFacturaVF_R.Enviar is a plain stand-in
' for the send: it marks the record sent and prints the receipt when asked.
Imports System.Data.OleDb

Namespace Global.FacturacionElectronicaPV

    ''' <summary>The same connection as UtilidadesNet's, under this library's name.</summary>
    Public Class ConexionNet
        Inherits UtilidadesNet.ConexionNet

        Public Sub New(ByVal conexion As OleDbConnection)
            MyBase.New(conexion)
            GrabacionBD("CREATE TABLE IF NOT EXISTS facturas_electronicas (numero INTEGER, numFactura INTEGER, rectificativa INTEGER, pendienteTicketBai INTEGER DEFAULT 0, pendienteVeriFactu INTEGER DEFAULT 0, enviada INTEGER DEFAULT 0)")
        End Sub

        Friend Function Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
            Dim cmd As New OleDbCommand(sql, _conexion)
            cmd.Parameters.AddRange(valores)
            Return cmd.ExecuteScalar()
        End Function

    End Class

    Public Class FuncionesComunes

        Public Shared claveCertificadoTicketbai As String = ""
        Public Shared NombrecertificadoTicketbai As String = ""
        Public Shared dniTicketbai As String = ""
        Public Shared tlfTicketbai As String = ""
        Public Shared RazonTicketbai As String = ""
        Public Shared CiudadTicketbai As String = ""
        Public Shared ProvinciaTicketbai As String = ""
        Public Shared claveCertificadoVeriFactu As String = ""
        Public Shared NombrecertificadoVeriFactu As String = ""
        Public Shared dniVeriFactu As String = ""
        Public Shared RazonVeriFactu As String = ""

        Private Shared Function Opcion(ByVal conexion As ConexionNet, ByVal nombre As String) As String
            Return If(conexion.Ejecutar("SELECT valor1 FROM OPCIONES WHERE opcion=?", nombre), "").ToString()
        End Function

        Public Shared Function TieneActivadoTicketbai(ByVal conexion As ConexionNet) As Boolean
            Return Opcion(conexion, "TICKETBAI") = "ACTIVADA"
        End Function

        Public Shared Function TieneActivadoVeriFactu(ByVal conexion As ConexionNet) As Boolean
            Return Opcion(conexion, "AUTFACT") = "ACTIVADA"
        End Function

        Public Shared Sub CargarDatosTicketBai(ByVal conexion As ConexionNet)
            claveCertificadoTicketbai = Opcion(conexion, "TBAI_CLAVE")
            NombrecertificadoTicketbai = Opcion(conexion, "TBAI_CERTIFICADO")
            dniTicketbai = Opcion(conexion, "TBAI_DNI")
            tlfTicketbai = Opcion(conexion, "TBAI_TLF")
            RazonTicketbai = Opcion(conexion, "TBAI_RAZON")
            CiudadTicketbai = Opcion(conexion, "TBAI_CIUDAD")
            ProvinciaTicketbai = Opcion(conexion, "TBAI_PROVINCIA")
        End Sub

        Public Shared Sub CargarDatosVeriFactu(ByVal conexion As ConexionNet)
            claveCertificadoVeriFactu = Opcion(conexion, "VF_CLAVE")
            NombrecertificadoVeriFactu = Opcion(conexion, "VF_CERTIFICADO")
            dniVeriFactu = Opcion(conexion, "VF_DNI")
            RazonVeriFactu = Opcion(conexion, "VF_RAZON")
        End Sub

        Public Shared Function EnviosPendientesTicketBai(ByVal conexion As ConexionNet) As Boolean
            Return CInt(conexion.Ejecutar("SELECT COUNT(*) FROM facturas_electronicas WHERE pendienteTicketBai=-1")) > 0
        End Function

        Public Shared Function EnviosPendientesVeriFactu(ByVal conexion As ConexionNet) As Boolean
            Return CInt(conexion.Ejecutar("SELECT COUNT(*) FROM facturas_electronicas WHERE pendienteVeriFactu=-1")) > 0
        End Function

        Public Shared Sub GuardarFacturaElectronica(ByVal conexion As ConexionNet, ByVal rectificativa As Boolean, ByVal numero As Long, ByVal numFactura As Long)
            conexion.Ejecutar("INSERT INTO facturas_electronicas (numero, numFactura, rectificativa) VALUES (?, ?, ?)", numero, numFactura, If(rectificativa, -1, 0))
        End Sub

        ''' <summary>Marks the last stored record pending for TicketBAI.</summary>
        Public Shared Sub PonerEstadoPendiente(ByVal conexion As ConexionNet)
            conexion.Ejecutar("UPDATE facturas_electronicas SET pendienteTicketBai=-1 WHERE numero=(SELECT MAX(numero) FROM facturas_electronicas)")
        End Sub

        ''' <summary>Marks the last stored record pending for VeriFactu.</summary>
        Public Shared Sub PonerEstadoPendienteVeriFactu(ByVal conexion As ConexionNet)
            conexion.Ejecutar("UPDATE facturas_electronicas SET pendienteVeriFactu=-1 WHERE numero=(SELECT MAX(numero) FROM facturas_electronicas)")
        End Sub

        ''' <summary>Whether the tax agency's host can be looked up from here.</summary>
        Public Shared Function TieneConexionAInternet() As Boolean
            Try
                Return Net.Dns.GetHostAddresses("www.agenciatributaria.gob.es").Length > 0
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The tax rates that electronic invoicing accepts: 4, 10, 21 and 0 (exempt).</summary>
        Public Shared Function ComprobarImpuesto(ByVal conexion As ConexionNet, ByVal impuesto As String, ByVal avisar As Boolean) As Boolean
            Return {4.0, 10.0, 21.0, 0.0}.Contains(Val(impuesto))
        End Function

    End Class

    Public Class FuncionesModificacionFacturas

        ''' <summary>The next electronic invoice number: one past the highest stored.</summary>
        Public Shared Function ObtenerNumFacConsecutivo(ByVal conexion As ConexionNet) As Long
            Return CLng(conexion.Ejecutar("SELECT IFNULL(MAX(numero), 0) + 1 FROM facturas_electronicas"))
        End Function

    End Class

    ''' <summary>Sends a sale to TicketBAI (stand-in: marks it sent, prints the receipt when asked).</summary>
    Public Class EnviarFacturaPV_R

        Private ReadOnly _conexion As ConexionNet
        Private ReadOnly _numVenta, _entrega, _devolucion, _cabecera, _impresora, _proc As String
        Private ReadOnly _secuencia, _decimales As Integer
        Private ReadOnly _numFactura As Long
        Private ReadOnly _imprimir As Boolean

        Public Sub New(ByVal conexion As ConexionNet, ByVal numVenta As String, ByVal secuencia As Integer, ByVal numFactura As Long, ByVal entrega As String, ByVal devolucion As String, ByVal cabecera As String, ByVal impresora As String, ByVal decimales As Integer, ByVal proc As String, ByVal rectificativa As Boolean, ByVal copias As Integer, ByVal imprimir As Boolean)
            _conexion = conexion
            _numVenta = numVenta
            _secuencia = secuencia
            _numFactura = numFactura
            _entrega = entrega
            _devolucion = devolucion
            _cabecera = cabecera
            _impresora = impresora
            _decimales = decimales
            _proc = proc
            _imprimir = imprimir
        End Sub

        Public Sub Enviar()
            _conexion.Ejecutar("UPDATE facturas_electronicas SET enviada=-1 WHERE numFactura=?", _numFactura)
            If _imprimir Then Call New DisenoTicket.Imprimir(_conexion, _proc, _decimales, -1, 1, False).ImprimirTicket(_numVenta, _secuencia, _numFactura, _entrega, _devolucion, _cabecera, _impresora, False, False, False)
        End Sub

    End Class

    ''' <summary>Sends a sale to VeriFactu (stand-in: as EnviarFacturaPV_R).</summary>
    Public Class EnviarFacturaVF_R
        Inherits EnviarFacturaPV_R

        Public Sub New(ByVal conexion As ConexionNet, ByVal numVenta As String, ByVal secuencia As Integer, ByVal numFactura As Long, ByVal entrega As String, ByVal devolucion As String, ByVal cabecera As String, ByVal impresora As String, ByVal decimales As Integer, ByVal proc As String, ByVal rectificativa As Boolean, ByVal copias As Integer, ByVal imprimir As Boolean)
            MyBase.New(conexion, numVenta, secuencia, numFactura, entrega, devolucion, cabecera, impresora, decimales, proc, rectificativa, copias, imprimir)
        End Sub

    End Class

End Namespace
