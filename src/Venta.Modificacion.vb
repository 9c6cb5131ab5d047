' Links a sale to the document that modifies it, and copies or moves a sale's due-date entries to
' another sale. Link rows go into FACTURAS_MODIFICACION and VENTAS_MODIFICACION keyed by the
' origin number and the active series from AppCore.GlobalState, and are read back or removed by
' the destination number. Every statement is built by string concatenation: caller-supplied text
' has its single quotes doubled, while numeric sale numbers are appended directly.
' CopiarVencimientos relies on ContarVencimientos, and TrasladarVencimientos relies on
' obtenerFechaVenta, so both inherit those helpers' results when no row matches.
Imports UtilidadesNet

Partial Public Class Venta

Public Sub CrearReferencia_Modificacion(ByVal bd As ConexionNet, ByVal numeroOrigen As String, ByVal numerodestino As String, ByVal fechaventa As String)
        ' The first row maps origin to destination. Lookups and deletes find the link only through
        ' this row, filtered by series.
        bd.GrabacionBD("INSERT INTO FACTURAS_MODIFICACION(IBMFACTURAS_MODIFICACION,NBMFACTURAS_MODIFICACION,EBMFACTURAS_MODIFICACION) VALUES ( '" & Replace(numeroOrigen, "'", "''") & "','" & Replace(numerodestino, "'", "''") & "', '" & AppCore.GlobalState.ActiveSeries & "')")
        ' The second row keeps the origin's sale date under the same series.
        bd.GrabacionBD("INSERT INTO VENTAS_MODIFICACION(OBMVENTAS_MODIFICACION,FBMVENTAS_MODIFICACION,EBMVENTAS_MODIFICACION) VALUES('" & Replace(numeroOrigen, "'", "''") & "','" & Replace(fechaventa, "'", "''") & "', '" & AppCore.GlobalState.ActiveSeries & "')")
    End Sub
    Public Sub EliminarReferencia_Modificacion(ByVal bd As ConexionNet, ByVal numerodestino As String)
        ' This delete must run first, because its subquery finds the origin numbers through
        ' FACTURAS_MODIFICACION. Deleting that table first would leave these VENTAS_MODIFICACION
        ' rows unmatched.
        bd.GrabacionBD("DELETE FROM VENTAS_MODIFICACION WHERE EBMVENTAS_MODIFICACION = '" & AppCore.GlobalState.ActiveSeries & "' AND OBMVENTAS_MODIFICACION IN (SELECT IBMFACTURAS_MODIFICACION FROM FACTURAS_MODIFICACION WHERE NBMFACTURAS_MODIFICACION = '" & Replace(numerodestino, "'", "''") & "' AND EBMFACTURAS_MODIFICACION = '" & AppCore.GlobalState.ActiveSeries & "')")
        bd.GrabacionBD("DELETE FROM FACTURAS_MODIFICACION WHERE NBMFACTURAS_MODIFICACION = '" & Replace(numerodestino, "'", "''") & "' AND EBMFACTURAS_MODIFICACION = '" & AppCore.GlobalState.ActiveSeries & "'")

    End Sub

    ''' <summary>
    ''' Returns the destination number linked to the origin sale in the active series, or the string
    ''' "0" when there is no link. If several rows match, only the first read is used.
    ''' </summary>
    Public Function obtenerNumFacturaModificacion(ByVal bd As ConexionNet, ByVal numventa As String) As String
        Dim consultaMEt As String = "SELECT * FROM FACTURAS_MODIFICACION WHERE EBMFACTURAS_MODIFICACION = '" & AppCore.GlobalState.ActiveSeries & "' AND IBMFACTURAS_MODIFICACION = '" & Replace(numventa, "'", "''") & "'"
        Dim mr As System.Data.DataTableReader = bd.ConsultaBD_DataTableReader(consultaMEt)
        Dim mensaje As String = "0"
        ' Example: with no row for numventa "120", the reader yields nothing and "0" is returned.
        If mr.Read Then
            mensaje = CStr(mr("NBMFACTURAS_MODIFICACION"))
        End If
        mr.Close()
        Return mensaje
    End Function
    ''' <summary>
    ''' Falls back to today's date, with no time part, when no row has that OPV. esBoleta switches
    ''' the lookup to VENTAS_DIGITAL.
    ''' </summary>
    Public Function obtenerFechaVenta(ByVal bd As ConexionNet, ByVal numVenta As Long, Optional esBoleta As Boolean = False) As Date
        Dim fechaVenta As Date = Date.Now.Date
        Dim consulta1 As String = "SELECT * FROM VENTAS WHERE OPV = " & numVenta
        If esBoleta Then
            consulta1 = "SELECT * FROM VENTAS_DIGITAL WHERE OPV = " & numVenta
        End If
        Dim mr1 As System.Data.DataTableReader = bd.ConsultaBD_DataTableReader(consulta1)
        If mr1.Read Then
            fechaVenta = CDate(mr1("FPV"))
        End If
        Return fechaVenta
    End Function


    Private Sub CopiarVencimientos(ByVal conexion As UtilidadesNet.ConexionNet, ByVal ventaOrigen As Long, ByVal ventaDestino As Long, Optional ByVal esDigital As Boolean = False)
        Dim consultaInsert As String
        Dim maxValor As Long = ContarVencimientos(conexion, ventaOrigen, esDigital)
        Dim contador As Integer = 1
        ' From here on, a failing statement is skipped and execution goes on, so a bad row's
        ' insert error does not stop the loop.
        On Error Resume Next
        Dim consulta As String = "SELECT OBV,CBV,UBV,IABV,ClBV,SBV,NBV,BFV,RAV,FBV,IDVBV,IBV,ITVBV,ICBV,FVBV,ESBV from VENCIMIENTOS_BOLETAS where OPV = " & ventaOrigen
        If esDigital Then
            ' The aliases give digital entries the same column names as boleta entries, so one
            ' loop reads both tables. Copies always go into VENCIMIENTOS_BOLETAS.
            consulta = "SELECT OVDV AS OBV,CVDV AS CBV,UVDV AS UBV,IAVDV AS IABV,ClVDV AS ClBV,SVDV AS SBV,NVDV AS NBV,BFV,RAV,FVDV AS FBV,IDVVD AS IDVBV,IVDV AS IBV,ITVDV AS ITVBV,ICVDV AS ICBV,FVVDV AS FVBV,ESVDV AS ESBV from VENCIMIENTOS_VENTAS_DIGITAL where OPV = " & ventaOrigen
        End If
        Dim lector As System.Data.DataTableReader = conexion.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            consultaInsert = "INSERT INTO VENCIMIENTOS_BOLETAS (OPV,OBV,CBV,UBV,IABV,ClBV,SBV,NBV,BFV,RAV, FBV,IDVBV,IBV,ITVBV,ICBV,FVBV,ESBV) VALUES(" & ventaDestino & ","
            ' Every copied row gets the same OBV: the count of the origin's non-null ESBV.
            ' Example: three entries with one null ESBV give OBV 2 on all three copies.
            consultaInsert = consultaInsert & maxValor
            ' Str writes numbers with a period as the decimal separator, whatever the culture, and
            ' adds a leading space to non-negative values.
            consultaInsert = consultaInsert & "," & Str(lector.Item("CBV"))
            consultaInsert = consultaInsert & "," & Str(lector.Item("UBV"))
            consultaInsert = consultaInsert & "," & Str(lector.Item("IABV"))
            consultaInsert = consultaInsert & "," & lector.Item("ClBV")
            consultaInsert = consultaInsert & "," & lector.Item("SBV")
            consultaInsert = consultaInsert & "," & lector.Item("NBV")
            ' Flag columns are normalized: only -1 is kept, and any other value becomes 0.
            consultaInsert = consultaInsert & "," & IIf(lector.Item("BFV") = -1, -1, 0)
            consultaInsert = consultaInsert & "," & IIf(lector.Item("RAV") = -1, -1, 0)
            consultaInsert = consultaInsert & "," & IIf(lector.Item("FBV") = -1, -1, 0)
            ' A null IDVBV is written as 0 so the VALUES list keeps its column count.
            consultaInsert = consultaInsert & "," & If(IsDBNull(lector.Item("IDVBV")), "0", lector.Item("IDVBV"))
            consultaInsert = consultaInsert & "," & Str(lector.Item("IBV"))
            consultaInsert = consultaInsert & "," & Str(lector.Item("ITVBV"))
            consultaInsert = consultaInsert & "," & Str(lector.Item("ICBV"))
            ' FVBV is inserted as quoted text in its default string form.
            consultaInsert = consultaInsert & ",'" & lector.Item("FVBV") & "'"
            ' Copied rows are numbered 1, 2, 3... in ESBV, in the order the reader returns them.
            consultaInsert = consultaInsert & "," & contador
            consultaInsert = consultaInsert & ")"
            conexion.Insert_BD_Local("VENCIMIENTOS_BOLETAS", consultaInsert, _terminalCode, IsPosted, "")
            contador += 1
        End While
    End Sub

    ''' <summary>
    ''' Counts only non-null ESBV values (ESVDV of a digital sale). For example, three entries with
    ''' one null ESBV give 2. A null result gives 0.
    ''' </summary>
    Private Function ContarVencimientos(ByVal conexion As UtilidadesNet.ConexionNet, ByVal ventaOrigen As Long, Optional ByVal esDigital As Boolean = False) As Long
        Dim cuenta As Long = 0
        ' The OPV filter is appended after whichever table the flag selects.
        Dim mr As System.Data.DataTableReader = conexion.ConsultaBD_DataTableReader(If(esDigital, "select count(ESVDV) AS CUENTA from VENCIMIENTOS_VENTAS_DIGITAL", "select count(ESBV) AS CUENTA from VENCIMIENTOS_BOLETAS") & " where OPV = " & ventaOrigen)
        If mr.Read Then
            cuenta = CLng(IIf(IsDBNull(mr.Item("CUENTA")), 0, mr.Item("CUENTA")))
        End If
        Return cuenta
    End Function

    Private Sub TrasladarVencimientos(ByVal conexion As UtilidadesNet.ConexionNet, ByVal ventaNueva As Long, ByVal ventaOrigen As Long)
        ' Moves the entries by rewriting their OPV in place. FBV becomes the origin sale's FPV
        ' from VENTAS, or today's date if that sale is missing, formatted by CStr.
        conexion.GrabacionBD("UPDATE VENCIMIENTOS_BOLETAS SET OPV = " & ventaNueva & " , FBV = '" & CStr(obtenerFechaVenta(conexion, ventaOrigen, False)) & "' WHERE OPV = " & ventaOrigen)
    End Sub
End Class
