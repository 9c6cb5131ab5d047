' Copies invoice detail lines into Temp_Linea_Anulada_Factura as cancelled rows stamped with
' today's date. Two near-identical routines read either L_VENTA_TEMP or L_VENTA, filtered by
' Num_Factura_Lanzadera and optionally narrowed to one line by codigo, codEmp and linea. Each row
' read becomes a column=value list that goes to Insert_BD_Local, one insert per row. A grid-row
' overload takes the three key cells and calls the L_VENTA_TEMP routine. A shared helper turns
' each value into quote-escaped text; in this file the source rows are only read.
Imports UtilidadesNet

Partial Public Class Venta
    ''' <summary>
    ''' The -1 defaults select every line of the invoice. Only codigo is tested, so passing just
    ''' codigo=5 yields "and codigo=5 and codEmp=-1 and linea=-1".
    ''' </summary>
    Sub AnularDetalle_Factura_Temp(bd As ConexionNet, NumFactura As Long, Optional codigo As Long = -1, Optional codEmp As Long = -1, Optional linea As Integer = -1)

        Dim sql As String = "SELECT L_VENTA_TEMP.codigo,L_VENTA_TEMP.codEmp,L_VENTA_TEMP.linea,L_VENTA_TEMP.articulo,L_VENTA_TEMP.tipo," &
                         "L_VENTA_TEMP.familia,L_VENTA_TEMP.Cantidad,L_VENTA_TEMP.diav1,L_VENTA_TEMP.pvp,L_VENTA_TEMP.desglose1,L_VENTA_TEMP.importe," &
                         "isnull(L_VENTA_TEMP.negativo,0) as negativo,isnull(L_VENTA_TEMP.dataArea,0) as dataArea,L_VENTA_TEMP.numeroCliente,L_VENTA_TEMP.idTrabajador,L_VENTA_TEMP.pagado,L_VENTA_TEMP.facturado,L_VENTA_TEMP.Num_Factura_Lanzadera,L_VENTA_TEMP.Negativo_DataArea " &
                         "FROM L_VENTA_TEMP where Num_Factura_Lanzadera=" & NumFactura
        ' Any codigo of 0 or more counts as a request for a single line, so 0 is a real key here,
        ' not "all".
        If codigo > -1 Then
            sql &= " and codigo=" & codigo & " and codEmp=" & codEmp & " and linea=" & linea
        End If
        ' If no row matches, the loop below never runs and nothing is inserted.
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)

        Dim sqlins As String
        While (dr.Read())
            ' Each value is sent as a quoted column=value pair in the list that Insert_BD_Local
            ' receives; a missing numeroCliente goes as NULL.
            sqlins = "codigo='" & TextoSql(dr.Item("codigo")) & "'"
            sqlins = sqlins & ",codEmp='" & TextoSql(dr.Item("codEmp")) & "'"
            sqlins = sqlins & ",linea='" & TextoSql(dr.Item("linea")) & "'"
            sqlins = sqlins & ",articulo='" & TextoSql(dr.Item("articulo")) & "'"
            sqlins = sqlins & ",tipo='" & TextoSql(dr.Item("tipo")) & "'"
            sqlins = sqlins & ",familia='" & TextoSql(dr.Item("familia")) & "'"
            sqlins = sqlins & ",Cantidad='" & TextoSql(dr.Item("Cantidad")) & "'"
            sqlins = sqlins & ",importe='" & TextoSql(dr.Item("importe")) & "'"
            ' Only -1 survives as -1; any other value, including the 0 that isnull gives for NULL,
            ' is written as 0. For example, 1 becomes 0.
            sqlins = sqlins & ",negativo='" & IIf(dr.Item("negativo") = -1, -1, 0) & "'"
            sqlins = sqlins & ",dataArea='" & IIf(dr.Item("dataArea") = -1, -1, 0) & "'"
            sqlins = sqlins & ",numeroCliente=" & If(IsDBNull(dr.Item("numeroCliente")), "NULL", "'" & TextoSql(dr.Item("numeroCliente")) & "'")
            sqlins = sqlins & ",idTrabajador='" & TextoSql(dr.Item("idTrabajador")) & "'"
            sqlins = sqlins & ",pagado='" & TextoSql(dr.Item("pagado")) & "'"
            sqlins = sqlins & ",facturado='" & TextoSql(dr.Item("facturado")) & "'"
            sqlins = sqlins & ",Num_Factura_Lanzadera='" & TextoSql(dr.Item("Num_Factura_Lanzadera")) & "'"
            ' This fixed -1 is what marks the copied row as cancelled.
            sqlins &= ",anulado='-1'"
            ' The date is written as short-date text in the current culture, so its layout follows
            ' the machine's regional settings.
            sqlins = sqlins & ",fechaAnulacion='" & DateTime.Now.ToShortDateString() & "'"
            ' Unlike negativo and dataArea, this flag is copied as text without being mapped to
            ' -1/0.
            sqlins = sqlins & ",Negativo_DataArea='" & TextoSql(dr.Item("Negativo_DataArea")) & "'"
            bd.Insert_BD_Local("Temp_Linea_Anulada_Factura", sqlins, "", False, "")
        End While
        dr.Close()

    End Sub
    ''' <summary>
    ''' Same steps as the L_VENTA_TEMP routine, including the codigo-only filter rule, but it reads
    ''' L_VENTA; both write to the same target table.
    ''' </summary>
    Sub AnularDetalle_Factura(bd As ConexionNet, NumFactura As Long, Optional codigo As Long = -1, Optional codEmp As Long = -1, Optional linea As Integer = -1)

        Dim sql As String = "SELECT L_VENTA.codigo,L_VENTA.codEmp,L_VENTA.linea,L_VENTA.articulo,L_VENTA.tipo," &
                         "L_VENTA.familia,L_VENTA.Cantidad,L_VENTA.diav1,L_VENTA.pvp,L_VENTA.desglose1,L_VENTA.importe," &
                         "isnull(L_VENTA.negativo,0) as negativo,isnull(L_VENTA.dataArea,0) as dataArea,L_VENTA.numeroCliente,L_VENTA.idTrabajador, " &
                         "L_VENTA.pagado,L_VENTA.facturado,L_VENTA.Num_Factura_Lanzadera, L_VENTA.Negativo_DataArea " &
                         "FROM L_VENTA where Num_Factura_Lanzadera=" & NumFactura
        If codigo > -1 Then
            sql &= " and codigo=" & codigo & " and codEmp=" & codEmp & " and linea=" & linea
        End If
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)

        Dim sqlins As String
        While (dr.Read())
            sqlins = "codigo='" & TextoSql(dr.Item("codigo")) & "'"
            sqlins = sqlins & ",codEmp='" & TextoSql(dr.Item("codEmp")) & "'"
            sqlins = sqlins & ",linea='" & TextoSql(dr.Item("linea")) & "'"
            sqlins = sqlins & ",articulo='" & TextoSql(dr.Item("articulo")) & "'"
            sqlins = sqlins & ",tipo='" & TextoSql(dr.Item("tipo")) & "'"
            sqlins = sqlins & ",familia='" & TextoSql(dr.Item("familia")) & "'"
            sqlins = sqlins & ",Cantidad='" & TextoSql(dr.Item("Cantidad")) & "'"
            sqlins = sqlins & ",importe='" & TextoSql(dr.Item("importe")) & "'"
            ' Same -1/0 mapping as in the temporary-table routine.
            sqlins = sqlins & ",negativo='" & IIf(dr.Item("negativo") = -1, -1, 0) & "'"
            sqlins = sqlins & ",dataArea='" & IIf(dr.Item("dataArea") = -1, -1, 0) & "'"
            sqlins = sqlins & ",numeroCliente=" & If(IsDBNull(dr.Item("numeroCliente")), "NULL", "'" & TextoSql(dr.Item("numeroCliente")) & "'")
            sqlins = sqlins & ",idTrabajador='" & TextoSql(dr.Item("idTrabajador")) & "'"
            sqlins = sqlins & ",pagado='" & TextoSql(dr.Item("pagado")) & "'"
            sqlins = sqlins & ",facturado='" & TextoSql(dr.Item("facturado")) & "'"
            sqlins = sqlins & ",Num_Factura_Lanzadera='" & TextoSql(dr.Item("Num_Factura_Lanzadera")) & "'"
            ' This fixed -1 marks the copy as cancelled, as in the other routine.
            sqlins &= ",anulado='-1'"
            sqlins = sqlins & ",fechaAnulacion='" & DateTime.Now.ToShortDateString() & "'"
            sqlins = sqlins & ",Negativo_DataArea='" & TextoSql(dr.Item("Negativo_DataArea")) & "'"
            ' Each source row gets its own insert; a failure part way leaves the rows already
            ' inserted in place.
            bd.Insert_BD_Local("Temp_Linea_Anulada_Factura", sqlins, "", False, "")
        End While
        dr.Close()

    End Sub
    ''' <summary>
    ''' CType throws on a DBNull or non-numeric cell, so a bad grid row fails before any query is
    ''' run.
    ''' </summary>
    Sub AnularDetalle_Factura_Temp(bd As ConexionNet, numFactura As Long, fila As DataGridViewRow)
        Dim codigo As Long = CType(fila.Cells("codigo").Value, Long)
        Dim codEmp As Long = CType(fila.Cells("codEmp").Value, Long)
        Dim linea As Integer = CType(fila.Cells("linea").Value, Integer)
        AnularDetalle_Factura_Temp(bd, numFactura, codigo, codEmp, linea)
    End Sub
    ''' <summary>
    ''' Nothing and DBNull both become an empty string. Single quotes are doubled, so a'b becomes
    ''' a''b. CStr formats numbers in the current culture, for example 1.5 becomes "1,5" under a
    ''' comma-decimal culture.
    ''' </summary>
    Private Shared Function TextoSql(valor As Object) As String
        Dim texto As String = If(IsDBNull(valor) OrElse valor Is Nothing, String.Empty, CStr(valor))
        Return texto.Replace("'", "''")
    End Function
End Class
