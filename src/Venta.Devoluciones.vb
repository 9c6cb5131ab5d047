Imports System.Data.SqlClient
Imports UtilidadesNet
Imports AppCore

Partial Public Class Venta

#Region "Devueltos"
    ''' <summary>
    ''' Grabamos una cabecera de un abono en la tabla de facturas
    ''' </summary>
    ''' <param name="bd">Conexion</param>
    ''' <param name="identificador">identificador estacion en BD</param>
    ''' <param name="numAbono">Numero de abono</param>
    ''' <param name="NumVenta">Numero de venta</param>
    ''' <param name="formaPago">Forma de pago efectivo (0) / tarjeta (1)</param>
    ''' <param name="EntregaTarjeta">Canitdad que devuelve en tarjeta</param>
    ''' <param name="NumFacturaAbono">En ultima posicion indicamos el numero de factura asociado. Si no se sabe se pone a -1</param>
    Public Sub GrabarCabecera_Abono(bd As ConexionNet, identificador As String, numAbono As Long, NumVenta As Long, formaPago As Long, EntregaTarjeta As Double, NumFacturaAbono As Long)
        Dim txtInsert As String
        ' The refund takes the register's current sale day from AsignarDiaVenta, which may differ
        ' from the calendar date.
        Dim fechaV As Date = AsignarDiaVenta(bd, identificador) 'fecha del dia
        Dim dr = bd.ConsultaBD_DataTableReader("Select * From Facturas Where NumVenta=" & NumVenta) 'Debe ser une sola venta
        ' When no Facturas row has this NumVenta, nothing is written. Only the first row read is
        ' copied.
        If (dr.Read) Then
            txtInsert = "NumAbono=" & numAbono & ";"
            ' The NumVenta column receives the invoice number given by the caller, which is -1
            ' when it is unknown, not the original sale number.
            txtInsert = txtInsert & "NumVenta=" & NumFacturaAbono & ";"
            txtInsert = txtInsert & "Neto1=" & dr("Neto1") & ";"
            txtInsert = txtInsert & "Neto2=" & dr("Neto2") & ";"
            ' Neto3, Neto4, AcuAbs and Vale1 fall back to 0 when null. The other copied columns
            ' are taken as they are.
            txtInsert = txtInsert & "Neto3=" & IIf(IsDBNull(dr("Neto3")), 0, dr("Neto3")) & ";"
            txtInsert = txtInsert & "Neto4=" & IIf(IsDBNull(dr("Neto4")), 0, dr("Neto4")) & ";"
            txtInsert = txtInsert & "Iva1=" & dr("Iva1") & ";"
            txtInsert = txtInsert & "AcuAbs=" & IIf(IsDBNull(dr("AcuAbs")), 0, dr("AcuAbs")) & ";"
            ' AcuCta is stored negated on the refund, so 12.5 on the sale becomes -12.5 here.
            txtInsert = txtInsert & "AcuCta=" & -dr("AcuCta") & ";" 'ACUMULADO TIENE QUE SER NEGATIVO
            txtInsert = txtInsert & "Vale1=" & IIf(IsDBNull(dr("Vale1")), 0, dr("Vale1")) & ";"
            txtInsert = txtInsert & "HoraVenta=" & Date.Now.ToShortTimeString & ";"
            txtInsert = txtInsert & "Dependienta=" & dr("Dependienta") & ";"
            txtInsert = txtInsert & "TFPago=" & formaPago & ";"
            txtInsert = txtInsert & "Total=" & Format(dr("Total"), "0.00") & ";"
            txtInsert = txtInsert & "DevTarjeta=" & dr("DevTarjeta") & ";"
            txtInsert = txtInsert & "Vale2=" & dr("Vale2") & ";"
            ' Desglosado and Entregado are reduced to -1 or 0, and any value other than -1 becomes
            ' 0.
            txtInsert = txtInsert & "Desglosado=" & IIf(dr("Desglosado") = -1, -1, 0) & ";"
            txtInsert = txtInsert & "FechaVenta=" & fechaV.ToShortDateString & ";"
            txtInsert = txtInsert & "Dto=" & dr("Dto") & ";"
            txtInsert = txtInsert & "Entregado=" & IIf(dr("Entregado") = -1, -1, 0) & ";"
            txtInsert = txtInsert & "Base=" & dr("Base") & ";"
            txtInsert = txtInsert & "Iva2=" & dr("Iva2") & ";"
            ' DevEfectivo and AbnoAgregado always start at 0 on a new refund header.
            txtInsert &= "DevEfectivo=0;"
            txtInsert &= "AbnoAgregado=0;"

            ' The linked deferred invoice is updated only when Facturadiferida is positive, and
            ' this happens before the refund row is inserted: its AcuCta goes to 0 when it owes
            ' nothing.
            If dr("Facturadiferida") > 0 Then
                Dim cadAcuComprobar = "UPDATE facturas set AcuCta=0;"
                bd.Update_BD_Local("facturas", cadAcuComprobar, _terminalCode, IsPosted, "Where Totaladeudado=0 And NumFactura=" & dr("Facturadiferida") & " and Terminal='" & _terminalCode & "'")
            End If
            bd.Insert_BD_Local("Facturas", txtInsert, _terminalCode, IsPosted)
        End If
    End Sub

    ''' <summary>
    ''' Actualizamos el acumulado del cliente (de esa venta) cuando un consumo sea con dinero a deposito
    ''' </summary>
    ''' <param name="bd">Conexion</param>
    ''' <param name="codigoCliente">Codigo del cliente</param>
    ''' <param name="importe">importe</param>
    Public Sub AumentarDinDeposito(bd As ConexionNet, codigoCliente As Long, importe As Double)
        Dim dr = bd.ConsultaBD_DataTableReader("select * from clientes where codigo=" & codigoCliente)
        If (dr.Read) Then
            ' A null balance counts as 0, so a first deposit of 20 stores 20.
            Dim actual As Double = IIf(IsDBNull(dr("DinDeposito")), 0, dr("DinDeposito"))
            Dim final As Double = actual + importe
            ' The deposit never goes below zero. With 10 available and importe -15, the stored
            ' balance is 0.
            If final < 0 Then final = 0
            Dim cadUp = "Update Clientes Set DinDeposito=" & Str(final) & ";"
            bd.Update_BD_Local("Clientes", cadUp, _terminalCode, IsPosted, "Where codigo=" & codigoCliente)
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Nos pasa las ventas asociadas a la venta que se reemplaza
    ''' </summary>
    ''' <param name="numVentaAnterior">Venta anterior que se desea cambiar (se pasan sus detalles a la nueva venta)</param>
    ''' <param name="NumVenta">NumVenta actual</param>
    Public Sub PasoDetallesANuevaVenta(numVentaAnterior As Long, NumVenta As Long)
        Dim cadUp = "NumVenta=" & NumVenta & ";"
        ' Every DetallesVenta line of the previous sale is renumbered, with no terminal filter.
        GlobalState.NetConnection.Update_BD_Local("DetallesVenta", cadUp, "", False, "Where NumVenta=" & numVentaAnterior)
    End Sub

    ''' <summary>
    ''' Pasa la informacion de la venta anterior a la nueva (para cuando se hace detallar venta se entiende las ventas con coleciones dentro)
    ''' </summary>
    ''' <param name="numVentaAnterior">Venta anterior que se desea cambiar (se pasan sus detalles a la nueva venta)</param>
    ''' <param name="NumVenta">NumVenta actual</param>
    Public Sub AumentoTotalCabecera(numVentaAnterior As Long, NumVenta As Long)
        Dim valorEntregado As Double = 0
        Dim devTarjeta As Double = 0
        Dim vale1 As Double = 0
        Dim vale2 As Double = 0
        Dim dr = GlobalState.NetConnection.ConsultaBD_DataTableReader("Select * From ventas Where NumVenta=" & numVentaAnterior)
        If (dr.Read) Then
            valorEntregado = IIf(IsDBNull(dr("ValorEntregado")), 0, dr("ValorEntregado"))
            vale1 = IIf(IsDBNull(dr("Vale1")), 0, dr("Vale1"))
            ' If the previous sale does not exist, all four amounts stay 0 and are still written
            ' to the new sale.
            vale2 = IIf(IsDBNull(dr("Vale2")), 0, dr("Vale2"))
            devTarjeta = IIf(IsDBNull(dr("DevTarjeta")), 0, dr("DevTarjeta"))
        End If
        Dim CadUP As String = "" 'Asignamos el importe en Valor entregrado sin restar
        CadUP = "Update Ventas Set ValorEntregado = " & Str(valorEntregado) & ";"
        CadUP = CadUP & "Update Ventas Set DevTarjeta = " & Str(devTarjeta) & ";"
        CadUP = CadUP & "Update Ventas Set Vale1 = " & Str(vale1) & ";"
        CadUP = CadUP & "Update Ventas Set Vale2 = " & Str(vale2) & ";"
        GlobalState.NetConnection.Update_BD_Local("Ventas", CadUP, "", False, "Where NumVenta=" & NumVenta)
    End Sub

    ''' <summary>
    ''' Agregamos un consumo con dinero a deposito a la observacion de la venta
    ''' </summary>
    ''' <param name="bd">COnexion</param>
    ''' <param name="numFactura">numero de factura</param>
    ''' <param name="ValorConsumoDinDeposito">Canitdad de valor consumido a deposito</param>
    ''' <remarks>La venta debe estar en las lineas de ventas</remarks>
    Public Sub VentaConDinDeposito(bd As ConexionNet, numFactura As Long, ValorConsumoDinDeposito As Double)
        ' Encargo is replaced with the given value, not added to the existing amount.
        bd.Update_BD_Local("facturas", "Encargo=" & ValorConsumoDinDeposito & ";", _terminalCode, IsPosted, "where numfactura=" & numFactura)
    End Sub

    ''' <summary>
    ''' Nos comprueba si ya se ha aplicado un pago a una tarjeta de regalo
    ''' Retornar verdadero si ya se ha aplicdo ese pago
    ''' </summary>
    ''' <param name="identificadorVenta">valor que identifica la venta</param>
    ''' <returns>Retornar verdadero si ya se ha aplicdo ese pago</returns>
    Friend Function ExisteCobroHoy(identificadorVenta As Double) As Boolean
        Dim yaUsado As Boolean = False
        ' The default format emits a quoted yyyyMMdd literal, and the backslashes make Format copy
        ' the quote characters as they are.
        Dim busqueda As String = "\'yyyyMMdd\'"
        ' Connection strings containing "access" or "tattelecom" (any case) switch to the
        ' #MM/dd/yyyy# date literal form.
        If LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("access") Or LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("tattelecom") Then
            busqueda = "\#MM\/dd\/yyyy\#"
        End If
        ' Both dates are rendered with the literal format chosen above. The "&" characters are
        ' stripped from the identifier text before it is appended to the query.
        Dim cadMov As String = "SELECT * FROM Facturas where EsDiferido< 0 And FechaVenta=" & Format(Date.Now, busqueda) & " and FechaHoraEntrega<=" & Format(Date.Now, busqueda) & " and NumFacturaDiferida=" & Replace(CStr(identificadorVenta), "&", "")
        Dim dr1 = GlobalState.NetConnection.ConsultaBD_DataTableReader(cadMov)
        ' When no row matches, the result is False.
        If (dr1.Read AndAlso dr1("EsDiferido") < 0) Then yaUsado = True
        Return yaUsado
    End Function

    ''' <summary>
    ''' Nos comprueba la venta, para ventas que aun no hemos cobrado puede ser modificada la fecha, en caso de que la modifiquemos comprobamos que se pase bien por el arqueo
    ''' </summary>
    ''' <param name="bd">Conexion</param>
    ''' <param name="fechaSel">Fecha de la venta a comprobar, en caso de modificar la que se va a aplciar en el caso de que sea igual nos retorna falso</param>
    Public Function ComprobarFechaVenta(bd As ConexionNet, identificador As String, ByRef fechaSel As Date) As Boolean
        Dim fechaValida As Boolean = False
        Dim fechaV As Date = AsignarDiaVenta(bd, identificador) 'fecha del dia
        ' Only the date parts are compared. Choosing the current sale day returns True without
        ' asking.
        If fechaSel.Date = fechaV.Date Then fechaValida = True
        If fechaValida = False Then
            Dim result As MsgBoxResult = MsgBox("No se ha contado aun el dia " & fechaSel.ToLongDateString &
    vbCrLf & "y las facturas no aparecere en el informe." &
    vbCrLf & "Las fecha de las facturas será " & fechaSel.ToShortDateString &
    vbCrLf & vbCrLf & "¿Acepta?", MsgBoxStyle.YesNo, "Mala Prácticica")
            ' Answering No returns False. fechaSel is never changed by this function.
            If (result = MsgBoxResult.Yes) Then fechaValida = True
        End If
        Return fechaValida
    End Function
End Class
