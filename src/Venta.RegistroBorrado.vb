Imports System.Data.SqlClient
Imports UtilidadesNet
Imports System.Text
Imports Impresoras
Imports DisenoTicket
Imports AppCore


Partial Public Class Venta

    ''' <summary>
    ''' Reads one source row for the temporary sale number and builds a field list from its columns
    ''' and the current time. It then writes that list through Insert_BD_Local. The SQL pieces and
    ''' column names all come from StringResources by number.
    ''' </summary>
    Friend Sub RegistrarVentaLocal(bd As ConexionNet, numVentaTemporal As Long, datosVenta As String, Optional esAbono As Boolean = False)
        Dim sql As String
        Dim lector As DataTableReader

        sql = StringResources.GetString(16211) & numVentaTemporal
        ' For a credit note, a different query text is used, with the same number appended.
        If esAbono Then
            sql = StringResources.GetString(26191) & numVentaTemporal
        End If

        lector = bd.ConsultaBD_DataTableReader(sql)

        ' Without a source row nothing is written.
        If lector.Read Then

            sql = StringResources.GetString(3702) & datosVenta & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3717) & lector(StringResources.GetString(15735)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3730) & lector(StringResources.GetString(15746)) & StringResources.GetString(3555)
            ' A null in this column is written as 0. The same applies to the other
            ' IIf(IsDBNull(...)) columns below.
            sql = sql & StringResources.GetString(3747) & IIf(IsDBNull(lector(StringResources.GetString(15761))), 0, lector(StringResources.GetString(15761))) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3758) & IIf(IsDBNull(lector(StringResources.GetString(15770))), 0, lector(StringResources.GetString(15770))) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(15791) & lector(StringResources.GetString(15810)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3800) & IIf(IsDBNull(lector(StringResources.GetString(15827))), 0, lector(StringResources.GetString(15827))) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3823) & lector(StringResources.GetString(15848)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(15859) & IIf(IsDBNull(lector(StringResources.GetString(15880))), 0, lector(StringResources.GetString(15880))) & StringResources.GetString(3555)


            ' The current moment, not a value from the row, is written here, formatted with a
            ' pattern also taken from StringResources.
            sql = sql & StringResources.GetString(3836) & Format(Date.Now, StringResources.GetString(26282)) & StringResources.GetString(3555)


            sql = sql & StringResources.GetString(15899) & lector(StringResources.GetString(15932)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3916) & lector(StringResources.GetString(15987)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(3971) & lector(StringResources.GetString(16036)) & StringResources.GetString(3555)
            ' Only -1 is kept for this flag and any other value is written as 0, as
            ' CopiarVencimientos does.
            sql = sql & StringResources.GetString(3988) & IIf(lector(StringResources.GetString(16051)) = -1, -1, 0) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(4046) & lector(StringResources.GetString(16084)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(4065) & IIf(lector(StringResources.GetString(16101)) = -1, -1, 0) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(19115)
            sql = sql & StringResources.GetString(19912)
            sql = sql & StringResources.GetString(19927)
            sql = sql & StringResources.GetString(19948)
            sql = sql & StringResources.GetString(20069)
            ' hayLlevar is always empty, so the last two fields get an empty value.
            Dim hayLlevar As String = ""
            sql = sql & StringResources.GetString(20088) & hayLlevar & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(20115) & hayLlevar & StringResources.GetString(3555)

            ' Written with this terminal's code and the IsPosted flag.
            bd.Insert_BD_Local(StringResources.GetString(26293), sql, _terminalCode, IsPosted, "")
        End If

    End Sub

    ''' <summary>
    ''' Copies three columns of the row found for numVenta, together with numVenta and idRegistro,
    ''' into one new record. Nothing is written when no row is found.
    ''' </summary>
    Private Sub RegistrarDetalleLocal(bd As ConexionNet, numVenta As Long, idRegistro As Long, fecha As Date)
        Dim lector As DataTableReader
        lector = bd.ConsultaBD_DataTableReader(StringResources.GetString(26336) & numVenta)

        If lector.Read Then
            Dim sql As String = StringResources.GetString(26429) & numVenta & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(26466) & idRegistro & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(26511) & lector(StringResources.GetString(18079)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(4023) & lector(StringResources.GetString(16304)) & StringResources.GetString(3555)
            sql = sql & StringResources.GetString(26528) & lector(StringResources.GetString(26549)) & StringResources.GetString(3555)
            bd.Insert_BD_Local(StringResources.GetString(26558), sql, _terminalCode, IsPosted, "")
        End If
    End Sub

    ''' <summary>
    ''' The annul steps come first because they copy the lines and header before the deletes remove
    ''' them, as AnularCabecera_Factura does with its INSERT ... SELECT. Kitchen sends are removed
    ''' last.
    ''' </summary>
    Public Sub BorrarVentaTemporal(bd As ConexionNet, numVentaTemporal As Long, disco_num As String)
        ' codigo -1 means every line of the sale, matching the branch in BorrarDetalle.
        AnularDetalle_Factura_Temp(bd, numVentaTemporal, -1, -1, -1)
        AnularCabecera_Factura_Temp(bd, disco_num, numVentaTemporal, -1)
        BorrarDetalle_Factura_Temp(bd, numVentaTemporal, -1, -1, -1)
        BorrarCabecera_Factura_Temp(bd, numVentaTemporal)
        BorrarEnviosAcocina(bd, numVentaTemporal)
    End Sub

    ''' <summary>
    ''' Same annul-then-delete order as BorrarVentaTemporal, but on the closed sale tables, and
    ''' kitchen sends are left alone.
    ''' </summary>
    Public Sub BorrarVentaCerrada(bd As ConexionNet, numVentaReal As Long)
        AnularDetalle_Factura(bd, numVentaReal, -1, -1, -1)
        AnularCabecera_Factura(bd, numVentaReal, -1)
        BorrarDetalle_Factura(bd, numVentaReal, -1, -1, -1)
        BorrarCabecera_Factura(bd, numVentaReal)
    End Sub

    ''' <summary>
    ''' Copies the closed invoice header with this number into Cabecera_Factura_Anuladas, as
    ''' AnularCabecera_Factura_Temp does for a pending one; Dia is the business day of the default
    ''' hours, since no terminal is named.
    ''' </summary>
    Public Sub AnularCabecera_Factura(ByVal bd As ConexionNet, ByVal NumFactura As Long, Optional ByVal codEmpleadoElimina As Long = -1)
        ' OleDb binds "?" markers by position, so the values must stay in this order: hour, day,
        ' NumFactura. Null numbers become 0, flags become -1 or 0, and NumAlbaran is left NULL.
        ' When no header has this number, no row is inserted.
        EjecutarConParametros(bd, "INSERT INTO Cabecera_Factura_Anuladas (idCabeceraFactura, Empresa, Serie, CifDni, CodCliente, Nombre, " &
                              "TotalAlbaran, ImporteEfectivo, NumTarjeta, Hora, CodEmpleado, NumAlbaran, " &
                              "Procedencia, CodigoDepartamento, TipoIva, Retencion, Bloqueada, ImprimirTarifa, Dia, " &
                              "EmitirTicket_Eur, Anulada, CodMoneda, FechaAnulacion) " &
                              "SELECT idCabeceraFactura, Empresa, Serie, isnull(CifDni,0), isnull(CodCliente,0), Nombre, " &
                              "isnull(TotalAlbaran,0), isnull(ImporteEfectivo,0), isnull(NumTarjeta,0), ?, CodEmpleado, NULL, " &
                              "Procedencia, CodigoDepartamento, TipoIva, Retencion, Bloqueada, iif(ImprimirTarifa=-1,-1,0), ?, " &
                              "EmitirTicket_Eur, iif(Anulada=-1,-1,0), CodMoneda, GETDATE() FROM Cabecera_Factura WHERE NumFactura=?",
                              DateTime.Now.ToShortTimeString(), AsignarDiaVenta(bd, "").ToShortDateString(), NumFactura)
    End Sub

    ''' <summary>
    ''' Deletes the invoice's lines from L_VENTA_TEMP; a codigo narrows it to the one line of that
    ''' codigo, codEmp and linea, as in AnularDetalle_Factura_Temp.
    ''' </summary>
    Sub BorrarDetalle_Factura_Temp(bd As ConexionNet, NumFactura As Long, Optional codigo As Long = -1, Optional codEmp As Long = -1, Optional linea As Integer = -1)
        BorrarDetalle(bd, "L_VENTA_TEMP", NumFactura, codigo, codEmp, linea)
    End Sub

    ''' <summary>As BorrarDetalle_Factura_Temp, on the closed sale lines of L_VENTA.</summary>
    Sub BorrarDetalle_Factura(bd As ConexionNet, NumFactura As Long, Optional codigo As Long = -1, Optional codEmp As Long = -1, Optional linea As Integer = -1)
        BorrarDetalle(bd, "L_VENTA", NumFactura, codigo, codEmp, linea)
    End Sub

    Private Sub BorrarDetalle(bd As ConexionNet, tabla As String, NumFactura As Long, codigo As Long, codEmp As Long, linea As Integer)
        ' Any codigo of 0 or more deletes the single line matching all four keys. The default -1
        ' deletes every line of the invoice.
        If codigo > -1 Then
            ' The table name is joined into the text because the two callers pass only the fixed
            ' names L_VENTA_TEMP and L_VENTA.
            EjecutarConParametros(bd, "DELETE FROM " & tabla & " WHERE Num_Factura_Lanzadera=? and codigo=? and codEmp=? and linea=?", NumFactura, codigo, codEmp, linea)
        Else
            EjecutarConParametros(bd, "DELETE FROM " & tabla & " WHERE Num_Factura_Lanzadera=?", NumFactura)
        End If
    End Sub

    Sub BorrarCabecera_Factura_Temp(bd As ConexionNet, NumFactura As Long)
        EjecutarConParametros(bd, "DELETE FROM Cabecera_Factura_Temp WHERE NumFactura=?", NumFactura)
    End Sub

    Sub BorrarCabecera_Factura(bd As ConexionNet, NumFactura As Long)
        EjecutarConParametros(bd, "DELETE FROM Cabecera_Factura WHERE NumFactura=?", NumFactura)
    End Sub

    ''' <summary>Deletes what the sale sent to the kitchen.</summary>
    Sub BorrarEnviosAcocina(bd As ConexionNet, NumFactura As Long)
        EjecutarConParametros(bd, "DELETE FROM EnviosAcocina WHERE NumFactura=?", NumFactura)
    End Sub

    ''' <summary>Runs sql with its "?" parameters in order; returns the first value it reads, if any.</summary>
    Private Shared Function EjecutarConParametros(bd As ConexionNet, sql As String, ParamArray valores() As Object) As Object
        ' The command runs on the connection held in bd._conexion. The "?" name given to each
        ' parameter only keeps the positional binding.
        Dim cmd As New OleDb.OleDbCommand(sql, bd._conexion)
        For Each valor As Object In valores
            cmd.Parameters.AddWithValue("?", valor)
        Next
        ' ExecuteScalar returns the first column of the first row read, or Nothing when there is
        ' none. The callers in this class ignore the result.
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>
    ''' Returns its two values by reference. Before the query, importe holds a default text from
    ''' StringResources and fecha is empty, and both stay that way when no row is found.
    ''' </summary>
    Public Sub ObtenerFecha_ImporteVenta_X_numVenta(bd As ConexionNet, numventa As String, ByRef fecha As String, ByRef importe As String)
        Dim sql As String
        importe = StringResources.GetString(2326)
        fecha = ""
        sql = StringResources.GetString(26591) & numventa

        Dim reg As DataTableReader
        reg = bd.ConsultaBD_DataTableReader(sql)

        If reg.Read Then
            ' A null date is replaced by the current moment. Assigning to the String fecha formats
            ' it with the current culture.
            fecha = IIf(IsDBNull(reg(StringResources.GetString(16304))), Date.Now, reg(StringResources.GetString(16304)))
            importe = IIf(IsDBNull(reg(StringResources.GetString(18079))), StringResources.GetString(2326), reg(StringResources.GetString(18079)))
        End If

        reg.Close()
    End Sub

    ''' <summary>
    ''' Returns True as soon as the query finds any row for this credit note and product code.
    ''' </summary>
    Public Function TieneEsteItemEnVentaCerrada(bd As ConexionNet, NumAbono As Long, item As Object, tipo_Item As String) As Boolean
        Dim res As Boolean
        res = False
        Dim sql As String
        Dim campo As String

        campo = ""

        Dim mProd As GlobalState.ProductItem
        ' The item is always treated as a ProductItem whatever tipo_Item says, so any other object
        ' makes CType throw.
        mProd = CType(item, GlobalState.ProductItem)


        ' campo stays empty, so the text between the two resource pieces around it is joined with
        ' nothing in between.
        sql = StringResources.GetString(26714) & NumAbono & StringResources.GetString(26825) & mProd.Code & StringResources.GetString(26854) & campo & StringResources.GetString(9301)

        Dim reader As DataTableReader
        reader = bd.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            res = True
        End If

        Return res
    End Function
End Class
