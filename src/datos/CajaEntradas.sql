-- Main database of the till: the tables and columns that the program's plain SQL names.
-- Yes/No fields hold -1/0, as Access does; dates and times are text.

-- Till window
CREATE TABLE Parametros (pLenguaje TEXT);
CREATE TABLE PARAMETROS_APLICACION (PARA00 INTEGER, PARA01 INTEGER DEFAULT 0, PARA02 INTEGER DEFAULT 0, PARA03 INTEGER DEFAULT 0, PARA04 INTEGER DEFAULT 0);
CREATE TABLE FORMAS_PAGO (IDFORMA_PAGO INTEGER, CODIGO TEXT, CAJA_ROI TEXT, DESCRIPCION_CORTA TEXT, DESCRIPCION_LARGA TEXT, ABREV_COMPROBANTE TEXT, COLOR_PANEL INTEGER, ORDEN_PAGO_CARACTER TEXT, CONFIG_COMAND TEXT);
CREATE TABLE ENTRADA (codigo INTEGER, nombre TEXT, precio DOUBLE, iva DOUBLE);
CREATE TABLE TEMPORAL_ENTRADA (CODIGO INTEGER, CANTIDAD DOUBLE);
CREATE TABLE OPCIONES (opcion TEXT, valor1 TEXT);
CREATE TABLE OPCIONES2 (opcion TEXT);
CREATE TABLE empleado (id_empleados INTEGER, Password TEXT);
CREATE TABLE impresoras (codigo INTEGER, nombre TEXT);

-- Sale lines and headers, pending (_TEMP / _Temp) and closed, and their cancelled copies
CREATE TABLE L_VENTA_TEMP (Num_Factura_Lanzadera INTEGER, codigo INTEGER, codEmp INTEGER, linea INTEGER, articulo TEXT, tipo TEXT, familia TEXT, Cantidad DOUBLE, diav1 TEXT, pvp DOUBLE, desglose1 DOUBLE, importe DOUBLE, negativo INTEGER DEFAULT 0, dataArea INTEGER DEFAULT 0, numeroCliente TEXT, idTrabajador INTEGER, pagado INTEGER DEFAULT 0, facturado INTEGER DEFAULT 0, Negativo_DataArea INTEGER DEFAULT 0);
CREATE TABLE L_VENTA (Num_Factura_Lanzadera INTEGER, codigo INTEGER, codEmp INTEGER, linea INTEGER, articulo TEXT, tipo TEXT, familia TEXT, Cantidad DOUBLE, diav1 TEXT, pvp DOUBLE, desglose1 DOUBLE, importe DOUBLE, negativo INTEGER DEFAULT 0, dataArea INTEGER DEFAULT 0, numeroCliente TEXT, idTrabajador INTEGER, pagado INTEGER DEFAULT 0, facturado INTEGER DEFAULT 0, Negativo_DataArea INTEGER DEFAULT 0);
CREATE TABLE Temp_Linea_Anulada_Factura (Num_Factura_Lanzadera INTEGER, codigo INTEGER, codEmp INTEGER, linea INTEGER, articulo TEXT, tipo TEXT, familia TEXT, Cantidad DOUBLE, importe DOUBLE, negativo INTEGER DEFAULT 0, dataArea INTEGER DEFAULT 0, numeroCliente TEXT, idTrabajador INTEGER, pagado INTEGER DEFAULT 0, facturado INTEGER DEFAULT 0, Negativo_DataArea INTEGER DEFAULT 0, anulado INTEGER DEFAULT 0, fechaAnulacion TEXT);
CREATE TABLE Cabecera_Factura_Temp (NumFactura INTEGER, idCabeceraFactura INTEGER, Empresa TEXT, Serie TEXT, CifDni TEXT, CodCliente INTEGER, Nombre TEXT, TotalAlbaran DOUBLE, ImporteEfectivo DOUBLE, NumTarjeta TEXT, Hora TEXT, CodEmpleado INTEGER, NumAlbaran INTEGER, Procedencia TEXT, CodigoDepartamento INTEGER, TipoIva DOUBLE, Retencion DOUBLE, Bloqueada INTEGER DEFAULT 0, ImprimirTarifa INTEGER DEFAULT 0, Dia TEXT, EmitirTicket_Eur INTEGER DEFAULT 0, Anulada INTEGER DEFAULT 0, CodMoneda TEXT);
CREATE TABLE Cabecera_Factura (NumFactura INTEGER, idCabeceraFactura INTEGER, Empresa TEXT, Serie TEXT, CifDni TEXT, CodCliente INTEGER, Nombre TEXT, TotalAlbaran DOUBLE, ImporteEfectivo DOUBLE, NumTarjeta TEXT, Hora TEXT, CodEmpleado INTEGER, NumAlbaran INTEGER, Procedencia TEXT, CodigoDepartamento INTEGER, TipoIva DOUBLE, Retencion DOUBLE, Bloqueada INTEGER DEFAULT 0, ImprimirTarifa INTEGER DEFAULT 0, Dia TEXT, EmitirTicket_Eur INTEGER DEFAULT 0, Anulada INTEGER DEFAULT 0, CodMoneda TEXT);
CREATE TABLE Cabecera_Factura_Temp_Anuladas (idCabeceraFactura INTEGER, Empresa TEXT, Serie TEXT, CifDni TEXT, CodCliente INTEGER, Nombre TEXT, TotalAlbaran DOUBLE, ImporteEfectivo DOUBLE, NumTarjeta TEXT, Hora TEXT, CodEmpleado INTEGER, NumAlbaran INTEGER, Procedencia TEXT, CodigoDepartamento INTEGER, TipoIva DOUBLE, Retencion DOUBLE, Bloqueada INTEGER DEFAULT 0, ImprimirTarifa INTEGER DEFAULT 0, Dia TEXT, EmitirTicket_Eur INTEGER DEFAULT 0, Anulada INTEGER DEFAULT 0, CodMoneda TEXT, FechaAnulacion TEXT);
CREATE TABLE Cabecera_Factura_Anuladas (idCabeceraFactura INTEGER, Empresa TEXT, Serie TEXT, CifDni TEXT, CodCliente INTEGER, Nombre TEXT, TotalAlbaran DOUBLE, ImporteEfectivo DOUBLE, NumTarjeta TEXT, Hora TEXT, CodEmpleado INTEGER, NumAlbaran INTEGER, Procedencia TEXT, CodigoDepartamento INTEGER, TipoIva DOUBLE, Retencion DOUBLE, Bloqueada INTEGER DEFAULT 0, ImprimirTarifa INTEGER DEFAULT 0, Dia TEXT, EmitirTicket_Eur INTEGER DEFAULT 0, Anulada INTEGER DEFAULT 0, CodMoneda TEXT, FechaAnulacion TEXT);
CREATE TABLE EnviosAcocina (NumFactura INTEGER);

-- Counters
CREATE TABLE num_fac (numfac INTEGER);
CREATE TABLE numbol (numfacbol INTEGER);
CREATE TABLE numalbaran (cuenta INTEGER);
CREATE TABLE numventa_caja_salida (cuenta INTEGER);
CREATE TABLE numbono (cuenta INTEGER);
CREATE TABLE num_paga (cuenta INTEGER);
CREATE TABLE numabono (cuenta INTEGER);

-- Business day, tax, customers and debt
CREATE TABLE cajav_horario (nombre TEXT, horainicio TEXT, horafin TEXT);
CREATE TABLE configuracion (p_iva_incluido INTEGER DEFAULT -1);
CREATE TABLE clientes (codigo INTEGER, DinDeposito DOUBLE);
CREATE TABLE ac (numfac INTEGER, codcliente INTEGER, Totfac DOUBLE, ctrlfactura INTEGER, fecha TEXT);
CREATE TABLE nc (codclien INTEGER, Totfac DOUBLE, ctrlFactura INTEGER);
CREATE TABLE cobrosfac (codigo INTEGER, cantidad DOUBLE, esCliente INTEGER, esAbono INTEGER);
CREATE TABLE pagacuen (numpago INTEGER, numfac INTEGER, codcliente INTEGER, deuda DOUBLE, totfac DOUBLE, pagado DOUBLE, fecha TEXT, idcobro TEXT);

-- Invoices, refunds and deposit money
CREATE TABLE Facturas (CODIGO INTEGER, COD_CLIENTE INTEGER, IOC2 DOUBLE, COMENTARIOS TEXT, NumFactura INTEGER, NumAbono INTEGER, NumVenta INTEGER, Terminal TEXT, Neto1 DOUBLE, Neto2 DOUBLE, Neto3 DOUBLE, Neto4 DOUBLE, Iva1 DOUBLE, Iva2 DOUBLE, AcuAbs DOUBLE, AcuCta DOUBLE, Vale1 DOUBLE, Vale2 DOUBLE, HoraVenta TEXT, Dependienta TEXT, TFPago INTEGER, Total DOUBLE, DevTarjeta DOUBLE, Desglosado INTEGER DEFAULT 0, FechaVenta TEXT, Dto DOUBLE, Entregado INTEGER DEFAULT 0, Base DOUBLE, DevEfectivo DOUBLE, AbnoAgregado DOUBLE, Facturadiferida INTEGER DEFAULT 0, Totaladeudado DOUBLE, NumFacturaDiferida TEXT, Encargo DOUBLE, EsDiferido INTEGER DEFAULT 0, FechaHoraEntrega TEXT);
CREATE TABLE ventas (NumVenta INTEGER, fecha TEXT, Tienda INTEGER, numeroTienda INTEGER, codVentaDev INTEGER, devolucion INTEGER DEFAULT 0, codVentaAparato INTEGER, ventaAparato INTEGER DEFAULT 0, ValorEntregado DOUBLE, DevTarjeta DOUBLE, Vale1 DOUBLE, Vale2 DOUBLE, OPV INTEGER, FPV TEXT);
CREATE TABLE VENTAS_DIGITAL (OPV INTEGER, FPV TEXT);
CREATE TABLE DetallesVenta (NumVenta INTEGER);
CREATE TABLE IMPORTACIONPV (CODIGO INTEGER, FECHA TEXT, COD_CLIENTE INTEGER, EMPLEADO TEXT, HORA TEXT, CLAVE_E TEXT, SERIE TEXT, COD_ALBARAN TEXT, OPERACION TEXT, NOMBRE_COMERCIAL TEXT, COD_GRUPO TEXT, NOMBRE_GRUPO TEXT, COD_FAMILIA TEXT, NOMBRE_FAMILIA TEXT, COD_ARTICULO TEXT, NOMBRE_ARTICULO TEXT, COD_BARRAS TEXT, IVA_ARTICULO TEXT, NOMBRE_MESA TEXT, CODIGOMESA TEXT, NOMBRE_SALON TEXT, CODSALON TEXT);
CREATE TABLE FACTURAS_MODIFICACION (IBMFACTURAS_MODIFICACION TEXT, NBMFACTURAS_MODIFICACION TEXT, EBMFACTURAS_MODIFICACION TEXT);
CREATE TABLE VENTAS_MODIFICACION (OBMVENTAS_MODIFICACION TEXT, FBMVENTAS_MODIFICACION TEXT, EBMVENTAS_MODIFICACION TEXT);
CREATE TABLE VENCIMIENTOS_BOLETAS (OPV INTEGER, OBV INTEGER, CBV DOUBLE, UBV DOUBLE, IABV DOUBLE, ClBV INTEGER, SBV TEXT, NBV TEXT, BFV INTEGER DEFAULT 0, RAV INTEGER DEFAULT 0, FBV INTEGER DEFAULT 0, IDVBV INTEGER, IBV DOUBLE, ITVBV DOUBLE, ICBV DOUBLE, FVBV TEXT, ESBV INTEGER);
CREATE TABLE VENCIMIENTOS_VENTAS_DIGITAL (OPV INTEGER, OVDV INTEGER, CVDV DOUBLE, UVDV DOUBLE, IAVDV DOUBLE, ClVDV INTEGER, SVDV TEXT, NVDV TEXT, BFV INTEGER DEFAULT 0, RAV INTEGER DEFAULT 0, FVDV INTEGER DEFAULT 0, IDVVD INTEGER, IVDV DOUBLE, ITVDV DOUBLE, ICVDV DOUBLE, FVVDV TEXT, ESVDV INTEGER);

-- Articles, temporary sales, discounts and shared sales
CREATE TABLE articulos (codArticulo INTEGER, codArticuloPadre INTEGER, cantidad DOUBLE, unidadesVendidas DOUBLE, existencias DOUBLE);
CREATE TABLE LineasFacturaTemp (codVenta INTEGER, ImporteSinRecargoEquivalencia DOUBLE, ImporteRecargoEquivalencia DOUBLE, iva DOUBLE, Descuento DOUBLE, importeTotal DOUBLE);
CREATE TABLE VentasTemp (codVenta INTEGER, importeUltBaseCalculo DOUBLE, ImporteUltImpuestoCalculado DOUBLE, ImporteUltImpuestoEquivalencia DOUBLE, ImporteUltimoDescuento DOUBLE);
CREATE TABLE LineasVentaTemp (codVenta INTEGER, descripcion TEXT, codarticulo TEXT, importeTotal DOUBLE, fecha TEXT, facturadoHistorico INTEGER DEFAULT 0);
CREATE TABLE CAMAREROS (CODIGO INTEGER, COMISION_COMPARTIDA DOUBLE);
CREATE TABLE VENTASCOMPARTIDAS (CODVENTA INTEGER, CODEMP INTEGER, CODITEM INTEGER, TIPOITEM TEXT, PORCENTAJE DOUBLE, IMPORTE DOUBLE);
CREATE TABLE FacturacionTempVentasCompartidas (codArticulo INTEGER, codArticuloPrincipal INTEGER, trabajoRealizado TEXT, codEmpleado INTEGER);
CREATE TABLE LineasFacturaTempVentasCompartidas (codVenta INTEGER, codArticuloPrincipal INTEGER, trabajoRealizado TEXT);
