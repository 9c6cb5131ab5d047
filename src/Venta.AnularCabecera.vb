' Copies one header row of Cabecera_Factura_Temp, chosen by invoice number, into
' Cabecera_Factura_Temp_Anuladas. It reads the row, builds a comma-separated list of SQL literals
' in column order, and passes that list with the column names to the connection's local insert.
' The day comes from AsignarDiaVenta, while the time and the cancellation timestamp come from
' clocks.
Partial Public Class Venta
    Public Sub AnularCabecera_Factura_Temp(ByVal bd As UtilidadesNet.ConexionNet, ByVal identificador As String, ByVal NumFactura As Long, Optional ByVal codEmpleadoElimina As Long = -1)
        Dim CadenaInsert As String
        ' The value returned here, not any value from the source row, fills the Dia column.
        Dim dia As Date = AsignarDiaVenta(bd, identificador)
        Dim dtrDatos As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT * FROM Cabecera_Factura_Temp WHERE NumFactura = " & NumFactura)
        ' Only the first matching row is copied. With no match, nothing is inserted, and the
        ' reader is still closed below.
        If dtrDatos.Read() Then
            ' Appending "" turns a DBNull into an empty string. Single quotes are doubled so the
            ' value fits inside a quoted literal, so O'Neil becomes 'O''Neil'.
            CadenaInsert = "'" & (dtrDatos("idCabeceraFactura") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("Empresa") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("Serie") & "").Replace("'", "''") & "'"
            ' These columns fall back to 0 instead of an empty string when NULL, so a NULL CifDni
            ' is written as '0'.
            CadenaInsert &= ", '" & (IIf(IsDBNull(dtrDatos("CifDni")), 0, dtrDatos("CifDni")) & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (IIf(IsDBNull(dtrDatos("CodCliente")), 0, dtrDatos("CodCliente")) & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("Nombre") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (IIf(IsDBNull(dtrDatos("TotalAlbaran")), 0, dtrDatos("TotalAlbaran")) & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (IIf(IsDBNull(dtrDatos("ImporteEfectivo")), 0, dtrDatos("ImporteEfectivo")) & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (IIf(IsDBNull(dtrDatos("NumTarjeta")), 0, dtrDatos("NumTarjeta")) & "").Replace("'", "''") & "'"
            ' Hora takes the current local time at cancellation.
            CadenaInsert &= ", '" & DateTime.Now.ToShortTimeString() & "'"
            CadenaInsert &= ", '" & (dtrDatos("CodEmpleado") & "").Replace("'", "''") & "'"
            ' NumAlbaran is always inserted as an unquoted NULL.
            CadenaInsert &= ", NULL"
            CadenaInsert &= ", '" & (dtrDatos("Procedencia") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("CodigoDepartamento") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("TipoIva") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("Retencion") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & (dtrDatos("Bloqueada") & "").Replace("'", "''") & "'"
            ' Flag columns are normalised: -1 is kept and any other value becomes 0.
            CadenaInsert &= ", '" & IIf(dtrDatos("ImprimirTarifa") = -1, -1, 0) & "'"
            CadenaInsert &= ", '" & dia.ToShortDateString() & "'"
            CadenaInsert &= ", '" & (dtrDatos("EmitirTicket_Eur") & "").Replace("'", "''") & "'"
            CadenaInsert &= ", '" & IIf(dtrDatos("Anulada") = -1, -1, 0) & "'"
            CadenaInsert &= ", '" & (dtrDatos("CodMoneda") & "").Replace("'", "''") & "'"
            ' FechaAnulacion uses the database server's clock.
            CadenaInsert &= ", GETDATE()"
            ' The values must stay in the same order as this column list, so a new column needs
            ' its value at the matching position above.
            bd.Insert_BD_Local("INSERT INTO Cabecera_Factura_Temp_Anuladas (idCabeceraFactura, Empresa, Serie, CifDni, CodCliente, Nombre, " &
                               "TotalAlbaran, ImporteEfectivo, NumTarjeta, Hora, CodEmpleado, NumAlbaran, " &
                               "Procedencia, CodigoDepartamento, TipoIva, Retencion, Bloqueada, ImprimirTarifa, Dia, " &
                               "EmitirTicket_Eur, Anulada, CodMoneda, FechaAnulacion)", CadenaInsert, "", False, "")
        End If
        dtrDatos.Close()
    End Sub
End Class
