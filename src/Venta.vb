Imports System.Data.SqlClient
Imports UtilidadesNet
Imports PanelTactil2017


Partial Public Class Venta

    Dim _terminalCode As String = ""
    Dim IsPosted As Boolean = False

    Public Sub New(ByVal bd As ConexionNet)
        'inicializamos 

    End Sub

    ''' <summary>
    ''' Returns the stored invoice number and saves that number plus one. With no counter row it
    ''' returns 1 and saves nothing.
    ''' </summary>
    Public Function ObtenerNumFacReal(ByVal bd As ConexionNet, ByVal esBoleta As Boolean) As Long
        'obtenemos el ultimo numero de factura
        Dim numF As Long = 1
        Dim campoNum As String = "numfac"
        Dim dt As Data.DataTableReader
        Dim sql As String = "select * FROM num_fac"

        ' Receipts keep their own counter, in table numbol and column numfacbol.
        If (esBoleta = True) Then
            campoNum = "numfacbol"
            sql = "select * FROM numbol"
        End If

        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            numF = dt(campoNum)
            'aumentamos en uno 
            bd.Update_BD_Local("num_fac", campoNum & "= " & (numF + 1), "", False, If(esBoleta, "numbol", ""), False, "", "", "", -1)
        End If

        Return numF

    End Function


    Public Function ObtenerNumAlbaran(ByVal bd As ConexionNet) As Long
        'obtenemos el ultimo numero de albaran
        Dim numF As Long = 1
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select * FROM numalbaran ")
        If dt.Read Then
            numF = dt("cuenta")
            'aumentamos en uno 
            bd.Update_BD_Local("num_fac", "cuenta = " & (numF + 1), "", False, "numalbaran", False, "", "", "", -1)
        End If

        Return numF
    End Function

    Public Function ObtenerUltimoNumFacReal(ByVal bd As ConexionNet) As Long
        'obtenemos el ultimo numero de AC viendo la tabla ac
        Dim numF As Long = 0
        Dim dt As Data.DataTableReader
        ' Only reads the highest invoice number already in ac and advances no counter. MAX over an
        ' empty table yields NULL, which becomes 0.
        dt = bd.ConsultaBD_DataTableReader("select MAX(numfac) AS numfac FROM ac ")
        If dt.Read Then
            numF = IIf(IsDBNull(dt("numfac")), 0, dt("numfac"))
        End If
        Return numF
    End Function

    Public Function ObtenerNumVenta(ByVal bd As ConexionNet) As Long
        Dim numF As Long = 1
        Dim sql As String = "SELECT  *  FROM numventa_caja_salida"
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            numF = dt("cuenta")
            'aumentamos en uno 
            bd.Update_BD_Local("num_fac", "cuenta = " & (numF + 1), "", False, "numventa_caja_salida", False, "", "", "", -1)
        End If

        Return numF

    End Function

    ''' <summary>
    ''' Works out which business day a sale belongs to. The hours 4 and 3 apply when the terminal
    ''' has no schedule row or a column is null. Only the hour part of each stored time is used.
    ''' </summary>
    Public Function AsignarDiaVenta(ByVal bd As ConexionNet, ByVal identificador As String) As Date
        Dim horaDesde As Integer = 4
        Dim horaHasta As Integer = 3
        Dim ahora As Date = Date.Now

        Dim ahoraHour As Integer = Date.Now.Hour
        ' Quotes are doubled so the terminal name stays a single SQL literal.
        Dim sql As String = "SELECT  horainicio, horafin  FROM cajav_horario where nombre='" & Replace(identificador, "'", "''") & "'"
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            If Not IsDBNull(dt("horainicio")) Then
                horaDesde = CDate(dt("horainicio")).Hour
            End If
            If Not IsDBNull(dt("horafin")) Then
                horaHasta = CDate(dt("horafin")).Hour
            End If
        End If
        'Comprobamos que la hora desde es posterior a la hora hasta (para controlar situaciones de cambio de dia)
        'y singifica que el dia anterior aun esta en activo.
        If horaDesde > horaHasta Then
            'Comprobamos si la hora actual es menor que la hora de fin. para saber si estamos en el intervalor del dia anterior al cambio de fecha
            If (ahoraHour < horaHasta) Then
                ' With start 4 and end 3, a sale at 02:30 goes to the previous day. A sale at
                ' 03:10 keeps today, because 3 is not below 3. The time of day is kept and only
                ' the date moves.
                ahora = ahora.AddDays(-1)
            End If
        End If

        Return ahora

    End Function

    Public Function ObtenerNumBono(ByVal bd As ConexionNet) As Long
        'obtenemos el ultimo numero de bono
        Dim numBono As Long = 0
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select * FROM numbono")
        If dt.Read Then
            numBono = dt("cuenta")
            'aumentamos en uno 
            bd.Update_BD_Local("numbono", "cuenta = " & (numBono + 1), "", False, "numbono", False, "", "", "", -1)
        End If

        Return numBono

    End Function

    Public Function ObtenerValorImpuesto(ByVal impuestoIncluido As Boolean, ByVal base As Double, ByVal tipoImpuesto As Double) As Double
        Dim impuesto As Double = 0
        'saca el valor del impuesto hay casos que esta incluido en los precios de las cosas 
        If impuestoIncluido Then
            'sacamos la base imponible 
            impuesto = base - (base / (1 + (tipoImpuesto / 100)))
        Else
            ' When tax is not included, base is the net amount: 100 at 21% gives 21.
            impuesto = base * (tipoImpuesto / 100)
        End If
        ' The result is rounded to 3 decimals, not 2, so callers do their own rounding to
        ' currency.
        impuesto = Math.Round(impuesto, 3)
        Return impuesto
    End Function

    Public Function ObtenerImpuestoIncluido(ByVal bd As ConexionNet) As Boolean
        ' Tax counts as included when configuracion has no row.
        Dim incluido As Boolean = True
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select top(1) * FROM configuracion")
        If dt.Read Then
            incluido = dt("p_iva_incluido")
        End If
        Return incluido
    End Function

    Public Function ObtenerNumPagoCuenta(ByVal bd As ConexionNet) As Long
        'obtenemos el ultimo numero de pago a cuenta
        Dim num As Long = 0
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select * FROM num_paga")
        If dt.Read Then
            num = dt("cuenta")
            'aumentamos en uno 
            bd.Update_BD_Local("numbono", "cuenta = " & (num + 1), "", False, "num_paga", False, "", "", "", -1)
        End If

        Return num

    End Function

    ''' <summary>
    ''' Debt is the sum of the client's invoices with ctrlFactura below zero, less the client's
    ''' account payments. It returns true only if more than zero remains. The total comes back
    ''' through valorDeuda.
    ''' </summary>
    Public Function TieneDeuda(ByVal bd As ConexionNet, ByVal codcliente As Long, ByRef valorDeuda As Double) As Boolean
        Dim res As Boolean = False
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("SELECT SUM(Totfac) AS totfac_deuda FROM nc where ctrlFactura<0 AND codclien=" & codcliente)
        If dt.Read Then
            valorDeuda = IIf(IsDBNull(dt("totfac_deuda")), 0, dt("totfac_deuda"))
        End If
        'si hay deuda con amortizaciones
        If valorDeuda > 0 Then
            dt = bd.ConsultaBD_DataTableReader("select sum(cantidad) AS totfac_deuda from cobrosfac where esCliente=1 AND esAbono=1 AND codigo=" & codcliente)
            If dt.Read Then
                Dim cantidad As Double
                cantidad = IIf(IsDBNull(dt("totfac_deuda")), 0, dt("totfac_deuda"))
                'le restamos 
                valorDeuda = valorDeuda - cantidad
            End If
        End If


        If valorDeuda > 0 Then
            res = True
        End If

        Return res

    End Function

    ''' <summary>
    ''' The result depends only on whether invoice numFactura exists in ac, not on its amount.
    ''' </summary>
    Public Function FacturaTieneDeuda(ByVal bd As ConexionNet, ByVal numFactura As Long) As Boolean
        Dim res As Boolean = False
        Dim deuda As Double = 0
        Dim ctrlfactura As Long = -1
        'mira si en la tabla ac existe la factura
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("SELECT Totfac, ctrlfactura  FROM AC where  numfac=" & numFactura)
        If dt.Read Then
            deuda = IIf(IsDBNull(dt("Totfac")), 0, dt("Totfac"))
            ctrlfactura = IIf(IsDBNull(dt("ctrlFactura")), -1, dt("ctrlFactura"))
            res = True
        End If

        Return res
    End Function

    Public Sub GenerarDeuda(ByVal bd As ConexionNet, ByVal numfac As Long, ByVal deuda As Double)
        Dim idcobro As String
        Dim sql As String
        'obtenemos el numero de pago a cuenta
        Dim numPago As Long = ObtenerNumPagoCuenta(bd)

        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select * from ac where numfac=" & numfac)
        If dt.Read Then
            idcobro = ""

            'sql inserts 
            sql = " VALUES(" & numPago & ","
            sql = sql & numfac & ","
            sql = sql & dt("codcliente") & ","
            sql = sql & Str(deuda) & ","
            sql = sql & Str(dt("Totfac")) & ","
            sql &= "0,"
            sql = sql & "'" & dt("fecha") & "',"
            sql = sql & "'" & idcobro & "')"
            'insertamos los datos
            bd.Insert_BD_Local("pagacuen", sql, _terminalCode, IsPosted, "")

        End If

    End Sub

    Public Function ObtenerNumAbono(ByVal bd As ConexionNet) As Long
        'obtenemos el ultimo numero de abono
        Dim numAbono As Long = 0
        Dim dt As Data.DataTableReader
        dt = bd.ConsultaBD_DataTableReader("select * FROM numabono")
        If dt.Read Then
            numAbono = dt("cuenta")
            'aumentamos en uno 
            bd.Update_BD_Local("numbono", "cuenta = " & (numAbono + 1), "", False, "numabono", False, "", "", "", -1)
        End If

        Return numAbono

    End Function
End Class
