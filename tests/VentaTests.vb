Imports AppCore
Imports Caja_Entradas

''' <summary>Venta, the sale library, on rows each test makes: J15 to J24.</summary>
Public Class VentaTests

    ''' <summary>
    ''' xUnit builds a new class instance for each test, so each test gets its own Venta and the
    ''' constructor runs again before it.
    ''' </summary>
    Private ReadOnly venta As New Venta(Bd())

    Public Sub New()
        GlobalState.NetConnection = Bd()
    End Sub

    ''' <summary>
    ''' Values are spliced into an INSERT with no column list, so each fila must give every column
    ''' in table order, already quoted as SQL.
    ''' </summary>
    Private Sub Insertar(ByVal tabla As String, ByVal ParamArray filas() As String)
        For Each fila As String In filas
            Bd().GrabacionBD("INSERT INTO " & tabla & " VALUES (" & fila & ")")
        Next
    End Sub

    <Fact>
    Public Sub Contadores_DanNumerosSeguidosYSuValorSinFila()
        Vaciar("num_fac", "numbol", "numalbaran", "numventa_caja_salida", "ac", "numbono", "num_paga", "numabono")
        ' Seven counters in a fixed order: invoice numbers with False and with True, delivery
        ' note, sale, voucher, payment on account and credit note.
        Dim contadores As Func(Of Long)() = {Function() venta.ObtenerNumFacReal(Bd(), False), Function() venta.ObtenerNumFacReal(Bd(), True), Function() venta.ObtenerNumAlbaran(Bd()),
                                             Function() venta.ObtenerNumVenta(Bd()), Function() venta.ObtenerNumBono(Bd()), Function() venta.ObtenerNumPagoCuenta(Bd()), Function() venta.ObtenerNumAbono(Bd())}
        ' With every table empty, the first four counters start at 1, the last three return 0, and
        ' the last real invoice number is 0.
        Assert.Equal({1L, 1L, 1L, 1L, 0L, 0L, 0L}, contadores.Select(Function(c) c()).ToArray())
        Assert.Equal(0L, venta.ObtenerUltimoNumFacReal(Bd()))

        Insertar("num_fac", "41")
        Insertar("numbol", "7")
        Insertar("numalbaran", "12")
        Insertar("numventa_caja_salida", "20")
        Insertar("ac", "5, 1, 10, 0, ''", "9, 1, 10, 0, ''")
        Insertar("numbono", "3")
        Insertar("num_paga", "6")
        Insertar("numabono", "8")

        ' The first call after seeding returns the stored value and the second returns one more,
        ' for example num_fac 41 then 42, so each call advances its counter. The last real invoice
        ' number is the larger first value of the two rows in ac, which is 9.
        Assert.Equal({41L, 7L, 12L, 20L, 3L, 6L, 8L}, contadores.Select(Function(c) c()).ToArray())
        Assert.Equal({42L, 8L, 13L, 21L, 4L, 7L, 9L}, contadores.Select(Function(c) c()).ToArray())
        Assert.Equal(9L, venta.ObtenerUltimoNumFacReal(Bd()))
    End Sub

    <Fact>
    Public Sub DiaDeVenta_SiguePorElDiaAnteriorHastaQueAcabaElHorario()
        Dim hora As Integer = Date.Now.Hour
        Vaciar("cajav_horario")
        ' The NOCHE row is relative to the current hour: at 10:00 it holds '12:00:00' and
        ' '11:00:00'. ACABADO is fixed at '01:00:00' and '00:00:00'.
        Insertar("cajav_horario", "'ACABADO', '01:00:00', '00:00:00'", String.Format("'NOCHE', '{0:00}:00:00', '{1:00}:00:00'", Math.Min(hora + 2, 23), Math.Min(hora + 1, 23)))

        Assert.Equal(Date.Today, venta.AsignarDiaVenta(Bd(), "ACABADO").Date)
        ' Guarded because from hour 22 Math.Min caps both NOCHE times at 23:00, so the row no
        ' longer has the shape that keeps the previous day.
        If hora <= 21 Then Assert.Equal(Date.Today.AddDays(-1), venta.AsignarDiaVenta(Bd(), "NOCHE").Date)

        Dim valida As Boolean
        ' Checking the ACABADO schedule at the current time opens no window and returns True.
        Assert.Empty(CerrarModales(Sub() valida = venta.ComprobarFechaVenta(Bd(), "ACABADO", Date.Now)))
        Assert.True(valida)
    End Sub

    <Fact>
    Public Sub Impuesto_SobreLaBaseOIncluidoEnElImporte()
        ' On a base of 100, 21 percent is 21. When tax is included, its part of 100 is 100 − 100 /
        ' 1.21 = 17.3553..., and the exact match with 17.355 shows the result is rounded to three
        ' decimals.
        Assert.Equal(21.0, venta.ObtenerValorImpuesto(False, 100, 21))
        Assert.Equal(17.355, venta.ObtenerValorImpuesto(True, 100, 21))
        Vaciar("configuracion")
        ' An empty configuracion table counts as tax included, and a single row holding 0 turns it
        ' off.
        Assert.True(venta.ObtenerImpuestoIncluido(Bd()))
        Insertar("configuracion", "0")
        Assert.False(venta.ObtenerImpuestoIncluido(Bd()))
    End Sub

    <Fact>
    Public Sub Deuda_FacturasPendientesMenosCobros()
        Vaciar("nc", "cobrosfac", "ac")
        ' Customer 7 owes 100 + 50 from the two rows flagged -1; the 30 row flagged 0 and customer
        ' 8's 500 are left out. Only the 30 collection whose last column is 1 is subtracted,
        ' giving 120.
        Insertar("nc", "7, 100, -1", "7, 50, -1", "7, 30, 0", "8, 500, -1")
        Insertar("cobrosfac", "7, 30, 1, 1", "7, 999, 1, 0")
        Insertar("ac", "5, 7, 100, -1, ''")

        Dim deuda As Double
        Assert.True(venta.TieneDeuda(Bd(), 7, deuda))
        Assert.Equal(120.0, deuda)
        deuda = 0
        ' For a customer with no rows the result is False and the ByRef debt stays at 0.
        Assert.False(venta.TieneDeuda(Bd(), 9, deuda))
        Assert.Equal(0.0, deuda)
        ' Only invoice 5 has a row in ac, so it alone reports debt.
        Assert.Equal({True, False}, {venta.FacturaTieneDeuda(Bd(), 5), venta.FacturaTieneDeuda(Bd(), 6)})

        Vaciar("pagacuen", "num_paga")
        ' The debt is written under the decimal-comma setting and must still read back as 40.5.
        ' Its row carries invoice 5, customer 7 and total 100, all taken from invoice 5's row.
        ConComaDecimal(Sub() venta.GenerarDeuda(Bd(), 5, 40.5))
        Assert.Equal(40.5, Valor("SELECT deuda FROM pagacuen WHERE numfac=5 AND codcliente=7 AND totfac=100 AND idcobro=''"))
    End Sub

    <Fact>
    Public Sub BorrarVentas_CopianLineasYCabeceraAAnuladasYLasBorran()
        Vaciar("L_VENTA_TEMP", "L_VENTA", "Cabecera_Factura_Temp", "Cabecera_Factura", "Temp_Linea_Anulada_Factura", "Cabecera_Factura_Temp_Anuladas", "Cabecera_Factura_Anuladas", "EnviosAcocina", "cajav_horario")
        For Each tabla As String In {"L_VENTA_TEMP", "L_VENTA"}
            ' Invoice 10 gets two lines and invoice 11 one in each line table, so removing 10
            ' leaves exactly one line per table.
            For Each factura As Integer In {10, 10, 11}
                Bd().GrabacionBD("INSERT INTO " & tabla & " (Num_Factura_Lanzadera, codigo, codEmp, linea, articulo, Cantidad, importe, Negativo_DataArea) VALUES (" & factura & ", 3, 1, 1, 'Adulto', 2, 9, -1)")
            Next
        Next
        For Each tabla As String In {"Cabecera_Factura_Temp", "Cabecera_Factura"}
            Bd().GrabacionBD("INSERT INTO " & tabla & " (NumFactura, idCabeceraFactura, Nombre, TotalAlbaran) VALUES (10, 100, 'Ana', 18)")
            Bd().GrabacionBD("INSERT INTO " & tabla & " (NumFactura, idCabeceraFactura, Nombre, TotalAlbaran) VALUES (11, 110, 'Luis', 9)")
        Next
        Insertar("EnviosAcocina", "10", "11")

        venta.BorrarVentaTemporal(Bd(), 10, "CAJA1")
        venta.BorrarVentaCerrada(Bd(), 10)

        ' Four voided lines: the two of invoice 10 from L_VENTA_TEMP plus the two from L_VENTA,
        ' each marked anulado -1 with article and sign kept.
        Assert.Equal(4L, Valor("SELECT COUNT(*) FROM Temp_Linea_Anulada_Factura WHERE Num_Factura_Lanzadera=10 AND anulado=-1 AND articulo='Adulto' AND Negativo_DataArea=-1 AND numeroCliente IS NULL"))
        Assert.Equal(100L, Valor("SELECT idCabeceraFactura FROM Cabecera_Factura_Temp_Anuladas WHERE Nombre='Ana' AND FechaAnulacion IS NOT NULL"))
        Assert.Equal(100L, Valor("SELECT idCabeceraFactura FROM Cabecera_Factura_Anuladas WHERE Nombre='Ana' AND TotalAlbaran=18 AND FechaAnulacion IS NOT NULL"))
        ' Every table now holds one row. Each voided-header table has the copy of invoice 10, and
        ' each source table and EnviosAcocina has what is left of invoice 11.
        For Each consulta As String In {"SELECT COUNT(*) FROM Cabecera_Factura_Temp_Anuladas", "SELECT COUNT(*) FROM Cabecera_Factura_Anuladas",
                                        "SELECT COUNT(*) FROM L_VENTA_TEMP", "SELECT COUNT(*) FROM L_VENTA", "SELECT COUNT(*) FROM Cabecera_Factura_Temp",
                                        "SELECT COUNT(*) FROM Cabecera_Factura", "SELECT COUNT(*) FROM EnviosAcocina"}
            Assert.Equal(1L, Valor(consulta))
        Next
        Assert.Equal({11L, 11L, 11L}, {Valor("SELECT Num_Factura_Lanzadera FROM L_VENTA"), Valor("SELECT NumFactura FROM Cabecera_Factura"), Valor("SELECT NumFactura FROM EnviosAcocina")})
    End Sub

    <Fact>
    Public Sub Descuento_RebajaElSubtotalDeCadaFilaAntesDeSuGuardadoOculto()
        GlobalState.UsesVat = False
        GlobalState.DecimalPlaces = 2
        ' A 10 percent discount and a 5 euro discount on subtotal 50 both give 45 with discount 5,
        ' and VAT at 21 on 45 is 9.45.
        For Each descuento As String() In {New String() {Campos.descPorcentaje, "10"}, New String() {Campos.descEuros, "5"}}
            Dim grid As New DataGridView
            For Each columna As String In {"dgvcSubTotal", "dgvcRecargoEquivalencia", "dgvcIVA", "dgvcPorcentajeRecargoEquivalencia", "dgvcDescuento", "dgvcImporteIVA", "dgvcImporteRecargoEquivalencia"}
                grid.Columns.Add(columna, columna)
            Next
            ' Values fill the first four columns: subtotal 50, equivalence surcharge 0, VAT rate
            ' 21 and surcharge rate 0.
            grid.Rows.Add(50, 0, 21, 0)

            ' Record.Exception keeps the test running. The call is expected to end inside
            ' GrabarDetalleFacturaTemp, after the grid row has already been updated.
            Dim error_ As Exception = Record.Exception(Sub() venta.AplicarDescuento(Bd(), descuento(0), CDbl(descuento(1)), grid, New TextBox With {.Text = "50"}))

            Assert.Contains("GrabarDetalleFacturaTemp", error_.StackTrace)
            Assert.Equal({45.0, 5.0, 9.45}, {grid.Rows(0).Cells("dgvcSubTotal").Value, grid.Rows(0).Cells("dgvcDescuento").Value, grid.Rows(0).Cells("dgvcImporteIVA").Value})
        Next
    End Sub

    <Fact>
    Public Sub NuevaVenta_GuardaLaVentaConSuNumeroYSusTotalesConComaDecimal()
        Vaciar("numventa_caja_salida", "IMPORTACIONPV", "Facturas")
        Insertar("numventa_caja_salida", "20")
        GlobalState.CurrentUser = ""

        ' The counter value 20 becomes the current sale number, and the apostrophe in the employee
        ' name must reach IMPORTACIONPV intact. The numeric table 2 and room 1 are stored as the
        ' text '2' and '1'.
        venta.NuevaVenta(Bd(), 5, "D'Angelo", "3", 2, 1)
        Assert.Equal(20L, GlobalState.CurrentSaleNumber2)
        Assert.Equal("D'Angelo", Valor("SELECT EMPLEADO FROM IMPORTACIONPV WHERE CODIGO=20 AND COD_CLIENTE=5 AND CLAVE_E='3' AND NOMBRE_MESA='2' AND NOMBRE_SALON='1'"))

        Bd().GrabacionBD("INSERT INTO Facturas (CODIGO) VALUES (20)")
        ' Runs under the decimal-comma setting on the invoice row with CODIGO 20, which has only
        ' CODIGO set. Total ends at 12.5 and IOC2 at 2.63.
        ConComaDecimal(Sub() venta.AumentarTotalesCabeceraFactura(Bd(), 12.5, 2.63, 0, 1.5))
        Assert.Equal({12.5, 2.63}, {Valor("SELECT Total FROM Facturas WHERE CODIGO=20"), Valor("SELECT IOC2 FROM Facturas WHERE CODIGO=20")})
    End Sub

    <Fact>
    Public Sub VentaCompartida_LeeLaComisionYNoRepiteUnEmpleadoYaAnadido()
        Vaciar("CAMAREROS", "VENTASCOMPARTIDAS")
        Insertar("CAMAREROS", "3, 12.5", "4, 7")
        Insertar("VENTASCOMPARTIDAS", "30, 3, 5, 'Corte', 12.5, 15", "30, 4, 5, 'Corte', 7, 15")

        Assert.Equal(12.5, venta.obtenerComisionCompartidaXCodEmpleado(Bd(), 3))
        ' Employee 3 is already on sale 30 for item 5 'Corte', so adding him again leaves two
        ' rows.
        venta.AñadirEmpleadoVentaCompartidaTemp(Bd(), 30, 3, 5, "Corte", 15, 12.5)
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM VENTASCOMPARTIDAS"))

        ' Employee 5 is new and is inserted with the fifth argument as IMPORTE and the sixth as
        ' PORCENTAJE.
        venta.AñadirEmpleadoVentaCompartidaTemp(Bd(), 30, 5, 5, "Corte", 1234.5, 7)
        Assert.Equal(1234.5, Valor("SELECT IMPORTE FROM VENTASCOMPARTIDAS WHERE CODVENTA=30 AND CODEMP=5 AND CODITEM=5 AND TIPOITEM='Corte' AND PORCENTAJE=7"))
    End Sub

    <Fact>
    Public Sub ReferenciasDeModificacion_SeCreanSeLeenPorSerieYSeBorran()
        Vaciar("FACTURAS_MODIFICACION", "VENTAS_MODIFICACION")
        GlobalState.ActiveSeries = "A"
        ' Each call links an original number to its modification number and date under the active
        ' series A.
        venta.CrearReferencia_Modificacion(Bd(), "100", "200", "01/03/2026")
        venta.CrearReferencia_Modificacion(Bd(), "101", "201", "02/03/2026")

        Assert.Equal("200", venta.obtenerNumFacturaModificacion(Bd(), "100"))
        Assert.Equal("01/03/2026", Valor("SELECT FBMVENTAS_MODIFICACION FROM VENTAS_MODIFICACION WHERE OBMVENTAS_MODIFICACION='100' AND EBMVENTAS_MODIFICACION='A'"))
        GlobalState.ActiveSeries = "B"
        ' Under series B the same original finds nothing, and the method returns "0".
        Assert.Equal("0", venta.obtenerNumFacturaModificacion(Bd(), "100"))

        GlobalState.ActiveSeries = "A"
        ' Deletion is by the modification number, so "200" removes only the 100 → 200 link, and
        ' 101 → 201 survives.
        venta.EliminarReferencia_Modificacion(Bd(), "200")
        Assert.Equal({"0", "201"}, {venta.obtenerNumFacturaModificacion(Bd(), "100"), venta.obtenerNumFacturaModificacion(Bd(), "101")})
        Assert.Equal("101", Valor("SELECT group_concat(OBMVENTAS_MODIFICACION) FROM VENTAS_MODIFICACION"))
    End Sub

    <Fact>
    Public Sub Vencimientos_SeCopianALaVentaNuevaNumeradosYPasanAOtraConLaFechaDeLaVenta()
        Vaciar("VENCIMIENTOS_BOLETAS", "VENCIMIENTOS_VENTAS_DIGITAL", "ventas")
        ' Two rows of operation 5 whose ESBV values are 4 and 8. The expected copy renumbers them
        ' 1 and 2 under operation 9.
        Bd().GrabacionBD("INSERT INTO VENCIMIENTOS_BOLETAS (OPV, OBV, CBV, UBV, IABV, ClBV, SBV, NBV, BFV, RAV, FBV, IDVBV, IBV, ITVBV, ICBV, FVBV, ESBV) VALUES " &
                         "(5, 1, 2, 1, 0, 7, 1, 1, -1, 0, 0, NULL, 10.5, 21, 0, '2026-04-01', 4), (5, 1, 2, 1, 0, 7, 1, 1, 0, 0, 0, 3, 10.5, 21, 0, '2026-05-01', 8)")
        Bd().GrabacionBD("INSERT INTO VENCIMIENTOS_VENTAS_DIGITAL (OPV, OVDV, CVDV, UVDV, IAVDV, ClVDV, SVDV, NVDV, BFV, RAV, FVDV, IDVVD, IVDV, ITVDV, ICVDV, FVVDV, ESVDV) VALUES " &
                         "(6, 1, 1, 1, 0, 8, 1, 2, 0, 0, 0, 4, 30, 30, 0, '2026-06-01', 1)")
        Bd().GrabacionBD("INSERT INTO ventas (OPV, FPV) VALUES (9, '2026-03-01')")

        ConComaDecimal(Sub() Privado(venta, "CopiarVencimientos", Bd(), 5L, 9L, False))
        ' With True the source is VENCIMIENTOS_VENTAS_DIGITAL, but the copy, operation 10 with
        ' amount 30, still lands in VENCIMIENTOS_BOLETAS.
        Privado(venta, "CopiarVencimientos", Bd(), 6L, 10L, True)
        Assert.Equal("9|2|1|10.5|2026-04-01,9|2|2|10.5|2026-05-01,10|1|1|30.0|2026-06-01",
                     Valor("SELECT group_concat(OPV || '|' || OBV || '|' || ESBV || '|' || IBV || '|' || FVBV) FROM (SELECT * FROM VENCIMIENTOS_BOLETAS WHERE OPV > 5 ORDER BY OPV, ESBV)"))

        ' Moving from 9 to 11 takes both rows and stamps FBV with sale 9's FPV, rendered by CStr
        ' in the current culture. No row remains under 9.
        Privado(venta, "TrasladarVencimientos", Bd(), 11L, 9L)
        Assert.Equal({2L, 0L}, {Valor("SELECT COUNT(*) FROM VENCIMIENTOS_BOLETAS WHERE OPV=11 AND FBV='" & CStr(New Date(2026, 3, 1)) & "'"), Valor("SELECT COUNT(*) FROM VENCIMIENTOS_BOLETAS WHERE OPV=9")})
    End Sub

    <Fact>
    Public Sub FechaDeVentaCerrada_DeVentasODeLasDigitalesYHoySinVenta()
        Vaciar("ventas", "VENTAS_DIGITAL")
        Bd().GrabacionBD("INSERT INTO ventas (OPV, FPV) VALUES (5, '2026-03-01'), (6, '2026-04-01')")
        Bd().GrabacionBD("INSERT INTO VENTAS_DIGITAL (OPV, FPV) VALUES (5, '2026-05-01')")

        ' Sale 5 reads 1 March from ventas, or 1 May from VENTAS_DIGITAL when the flag is True.
        ' The unknown sale 7 falls back to today.
        Assert.Equal(New Date(2026, 3, 1), venta.obtenerFechaVenta(Bd(), 5))
        Assert.Equal(New Date(2026, 5, 1), venta.obtenerFechaVenta(Bd(), 5, True))
        Assert.Equal(Date.Today, venta.obtenerFechaVenta(Bd(), 7))
    End Sub

    <Fact>
    Public Sub Devoluciones_CabeceraDeAbonoDepositoNuncaNegativoYDetallesALaVentaNueva()
        Vaciar("Facturas", "clientes", "DetallesVenta", "ventas", "cajav_horario")
        Bd().GrabacionBD("INSERT INTO Facturas (NumVenta, Neto1, Neto2, Iva1, Iva2, AcuCta, Dependienta, Total, DevTarjeta, Vale2, Desglosado, Dto, Entregado, Base, Facturadiferida) VALUES " &
                         "(7, 10, 0, 2.1, 0, 12.5, 'Ana', 12.1, 0, 0, -1, 0, 1, 10, 0), (8, 20, 0, 4.2, 0, 24.2, 'Luis', 24.2, 0, 0, 0, 0, 0, 20, 0)")
        Insertar("clientes", "5, NULL", "6, 40")
        Insertar("DetallesVenta", "10", "10", "12")
        Bd().GrabacionBD("INSERT INTO ventas (NumVenta, ValorEntregado, DevTarjeta, Vale1, Vale2) VALUES (10, 20, 3, 1, 2), (11, 0, 0, 0, 0)")

        ' Credit note 3 is built from sale 7's invoice: NumVenta -1 and TFPago 1, AcuCta negated
        ' to -12.5, and the total 12.1 and the clerk copied. FechaVenta is today's sale day for
        ' CAJA1 with an empty schedule.
        venta.GrabarCabecera_Abono(Bd(), "CAJA1", 3, 7, 1, 0, -1)
        Dim abono As DataTableReader = Bd().ConsultaBD_DataTableReader("SELECT * FROM Facturas WHERE NumAbono=3")
        Assert.True(abono.Read())
        Assert.Equal({-1L, 1L, -1L, 0L}, {abono("NumVenta"), abono("TFPago"), abono("Desglosado"), abono("Entregado")})
        Assert.Equal({-12.5, 12.1}, {abono("AcuCta"), abono("Total")})
        Assert.Equal({"Ana", venta.AsignarDiaVenta(Bd(), "CAJA1").ToShortDateString()}, {abono("Dependienta"), abono("FechaVenta")})

        Bd().GrabacionBD("INSERT INTO Facturas (NumVenta, AcuCta, Total, Facturadiferida) VALUES (9, 5, 5, 20)")
        Bd().GrabacionBD("INSERT INTO Facturas (NumFactura, Terminal, Totaladeudado, AcuCta) VALUES (20, '', 0, 30), (21, '', 0, 30)")
        ' Sale 9's deferred invoice number, 20, picks the invoice whose AcuCta is set to 0, while
        ' invoice 21 keeps its 30.
        venta.GrabarCabecera_Abono(Bd(), "CAJA1", 4, 9, 1, 0, -1)
        Assert.Equal({0.0, 30.0}, {Valor("SELECT AcuCta FROM Facturas WHERE NumFactura=20"), Valor("SELECT AcuCta FROM Facturas WHERE NumFactura=21")})

        Bd().GrabacionBD("INSERT INTO Facturas (EsDiferido, FechaVenta, FechaHoraEntrega, NumFacturaDiferida) VALUES (-1, '" & Format(Date.Now, "yyyyMMdd") & "', '" & Format(Date.Now, "yyyyMMdd") & "', '77')")
        ' A deferred row dated today with number '77' makes a charge exist today for 77 but not
        ' for 78.
        Assert.Equal({True, False}, {venta.ExisteCobroHoy(77), venta.ExisteCobroHoy(78)})

        ' Customer 5 starts with NULL. Adding 20 gives 20, and subtracting 30 stops at 0 rather
        ' than -10, while customer 6's 40 is untouched.
        venta.AumentarDinDeposito(Bd(), 5, 20)
        Assert.Equal(20.0, Valor("SELECT DinDeposito FROM clientes WHERE codigo=5"))
        venta.AumentarDinDeposito(Bd(), 5, -30)
        Assert.Equal({0.0, 40.0}, {Valor("SELECT DinDeposito FROM clientes WHERE codigo=5"), Valor("SELECT DinDeposito FROM clientes WHERE codigo=6")})

        ' The two detail rows of sale 10 move to sale 11, and the row of sale 12 stays where it
        ' is.
        venta.PasoDetallesANuevaVenta(10, 11)
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM DetallesVenta WHERE NumVenta=11"))
        ' Sale 11 starts at zero, so after adding sale 10's totals it holds exactly 20, 3, 1 and
        ' 2.
        venta.AumentoTotalCabecera(10, 11)
        Assert.Equal({20.0, 3.0, 1.0, 2.0}, {Valor("SELECT ValorEntregado FROM ventas WHERE NumVenta=11"), Valor("SELECT DevTarjeta FROM ventas WHERE NumVenta=11"),
                                             Valor("SELECT Vale1 FROM ventas WHERE NumVenta=11"), Valor("SELECT Vale2 FROM ventas WHERE NumVenta=11")})
    End Sub

    <Fact>
    Public Sub AbrirCajetin_AbreElCajonConLosCincoValoresDelUsuario()
        Dim impresora As String = IO.Path.Combine(Application.StartupPath, "datos", "impresora.txt")
        ' Deleted first, so the existence check after the CAJA2 call shows that call wrote
        ' nothing.
        IO.File.Delete(impresora)
        Vaciar("FORMAS_PAGO")
        ' CAJA1's CONFIG_COMAND holds five comma-separated values, and CAJA2 has NULL.
        Bd().GrabacionBD("INSERT INTO FORMAS_PAGO (CODIGO, CONFIG_COMAND) VALUES ('CAJA1', 'USB,COM3,9600,N,8'), ('CAJA2', NULL)")
        GlobalState.CurrentSaleNumber = "15"
        GlobalState.ReceiptPrinter = "TM"

        GlobalState.CurrentUser = "CAJA2"
        venta.AbrirCajetin(Bd(), Bd()._conexion)
        Assert.False(IO.File.Exists(impresora))
        GlobalState.CurrentUser = "CAJA1"
        venta.AbrirCajetin(Bd(), Bd()._conexion)
        ' The written line ends with CAJON, the sale number 15, the printer name TM and the five
        ' values, all joined by |.
        Assert.EndsWith("|CAJON|15|TM|USB|COM3|9600|N|8", IO.File.ReadAllText(impresora).TrimEnd())
    End Sub

End Class
