Imports AppCore
Imports Caja_Entradas

''' <summary>The till window, behind the licence gate: J3, J4, J6 to J10, J12 to J14.</summary>
Public Class CajaTests

    <Fact>
    Public Sub Carga_CopiaLasOpcionesDeImpresionDeEstaEmpresaYAnoYPreparaUnaVentaNueva()
        Dim caja As frmCajaEntradas = NuevaCaja()
        Vaciar("PARAMETROS_APLICACION")
        ' The two rows carry opposite flag patterns, so the checkbox assertion shows which row was
        ' read. Key 12026 holds -1, 0, -1, 0, which appear as True, False, True, False.
        Bd().GrabacionBD("INSERT INTO PARAMETROS_APLICACION VALUES (12026, -1, 0, -1, 0)")
        Bd().GrabacionBD("INSERT INTO PARAMETROS_APLICACION VALUES (22026, 0, -1, 0, -1)")

        caja.ImprimirTicket()
        Assert.Equal({True, False, True, False}, {caja.Check1.Checked, caja.Check2.Checked, caja.Check3.Checked, caja.Check4.Checked})

        ' The sale fields are filled first so that the assertions after pantallaInicial show it
        ' clearing them. Quantity and tendered amount go back to empty, the total to "0" and the
        ' payment tag to -1, while Label1 takes the current entry name.
        GlobalState.EntryName = "Adulto"
        caja.txtCant.Text = "3"
        caja.txtTotal.Text = "13.50"
        caja.txtEntregaCliente.Text = "20"
        caja.pantallaInicial()
        Assert.Equal("Adulto", caja.Label1.Text)
        Assert.Equal({"", "0", ""}, {caja.txtCant.Text, caja.txtTotal.Text, caja.txtEntregaCliente.Text})
        Assert.Equal(-1, caja.lblNomFPago.Tag)
        Assert.False(Marcado(caja.frmTotal))
        Assert.False(Marcado(caja.cmdTerminarVenta))
    End Sub

    <Fact>
    Public Sub LicenciaRechazada_MuestraElAvisoYCierraLaCaja()
        Dim caja As frmCajaEntradas = NuevaCaja()
        ' With the limits fixed, raising OnShown must open exactly one frmModCaducado, record no
        ' error and leave the till disposed.
        FijarLimites(caja)

        Dim ventanas As List(Of Form) = CerrarModales(Sub() Lanzar(caja, "OnShown", EventArgs.Empty))

        Assert.IsType(Of Avisos.frmModCaducado)(Assert.Single(ventanas))
        Assert.Empty(Errores)
        Assert.True(caja.IsDisposed)
    End Sub

    <Fact>
    Public Sub Teclado_EscribeEnLaCantidadYCEBorraElUltimo()
        Dim caja As frmCajaEntradas = NuevaCaja()
        ' Giving the quantity box focus makes it the keypad's target. Keys 1, 2 and 3 build "123",
        ' and CE then drops the last digit, leaving "12".
        Lanzar(caja.txtCant, "OnGotFocus", EventArgs.Empty)

        For Each tecla As Button In {caja.KeypadButton1, caja.KeypadButton2, caja.KeypadButton3, caja.ClearEntryButton}
            Pulsar(tecla)
        Next

        Assert.Equal("12", caja.txtCant.Text)
    End Sub

    <Fact>
    Public Sub FiltrosDeTeclas_RechazanLetrasYDecimalesDeMas()
        Dim caja As frmCajaEntradas = NuevaCaja()
        GlobalState.DecimalPlaces = 2
        ' Sets the text, puts the caret at its end, raises KeyPress and returns the key char
        ' afterwards. Chr(0) means the filter swallowed the key.
        Dim tecla = Function(caja_ As TextBox, texto As String, c As Char) As Char
                        caja_.Text = texto
                        caja_.SelectionStart = texto.Length
                        Dim e As New KeyPressEventArgs(c)
                        Lanzar(caja_, "OnKeyPress", e)
                        Return e.KeyChar
                    End Function

        ' The quantity box takes digits only, so both a letter and a first decimal point are
        ' refused.
        Assert.Equal(Chr(0), tecla(caja.txtCant, "1", "a"c))
        Assert.Equal("5"c, tecla(caja.txtCant, "1", "5"c))
        Assert.Equal(Chr(0), tecla(caja.txtCant, "1", "."c))
        Assert.Equal(Chr(0), tecla(caja.txtEntregaCliente, "12", "a"c))
        ' With DecimalPlaces at 2, the tendered amount accepts "5" after "12.5" as the second
        ' decimal. It refuses a third decimal after "12.50" and refuses a second point.
        Assert.Equal("5"c, tecla(caja.txtEntregaCliente, "12.5", "5"c))
        Assert.Equal(Chr(0), tecla(caja.txtEntregaCliente, "12.50", "5"c))
        Assert.Equal(Chr(0), tecla(caja.txtEntregaCliente, "12.5", "."c))
    End Sub

    ''' <summary>Quantity 3 at 4.50 in a till with the three payment methods it offers.</summary>
    Private Function CajaConTotal() As frmCajaEntradas
        Vaciar("FORMAS_PAGO")
        ' Four methods are stored, but the buttons expected later follow ORDEN_PAGO_CARACTER A, B,
        ' C: Tarjeta, Efectivo, Vale. Cheque, whose order is '0', gets no button.
        For Each fila As String In {"4, '2', 'Efectivo', 'B'", "29, '3', 'Tarjeta', 'A'", "68, '5', 'Vale', 'C'", "7, '6', 'Cheque', '0'"}
            Bd().GrabacionBD("INSERT INTO FORMAS_PAGO (IDFORMA_PAGO, CAJA_ROI, DESCRIPCION_CORTA, ORDEN_PAGO_CARACTER) VALUES (" & fila & ")")
        Next
        GlobalState.EntryPrice = 4.5
        GlobalState.DecimalPlaces = 2
        Dim caja As frmCajaEntradas = NuevaCaja()
        caja.txtCant.Text = "3"
        ' Accepting quantity 3 at price 4.5 with two decimals yields the total "13.50".
        Pulsar(caja.cmdAceptar)
        Return caja
    End Function

    <Fact>
    Public Sub Cantidad_DaElTotalYUnBotonPorFormaDePagoOfrecida()
        Dim caja As frmCajaEntradas = CajaConTotal()

        Assert.Equal("13.50", caja.txtTotal.Text)
        Assert.True(Marcado(caja.frmTotal))
        Assert.Equal({"fpago1-Tarjeta", "fpago2-Efectivo", "fpago3-Vale"}, Paneles(caja.PanelFormasPago).Select(Function(p) p.TextoBoton))
    End Sub

    <Fact>
    Public Sub FormaDePago_PoneSuNombreYLaEntregaDaLaDevolucion()
        Dim caja As frmCajaEntradas = CajaConTotal()
        ' Index 0 is Tarjeta because the panels follow the payment order.
        Dim tarjeta As PanelTactil2017.ObjetoPanel = Paneles(caja.PanelFormasPago)(0)

        Pulsar(tarjeta.Controls.OfType(Of Button).Single())
        Assert.Equal("Tarjeta", caja.lblNomFPago.Text)

        ' 20 tendered against 13.50 gives 6.50 change, which enables finishing the sale.
        caja.txtEntregaCliente.Text = "20"
        Assert.Equal("6.50", caja.txtDevolucion.Text)
        Assert.True(Marcado(caja.cmdTerminarVenta))

        ' 10 tendered is short of 13.50, so change shows "0.00" and finishing is disabled again.
        caja.txtEntregaCliente.Text = "10"
        Assert.Equal("0.00", caja.txtDevolucion.Text)
        Assert.False(Marcado(caja.cmdTerminarVenta))
    End Sub

    <Fact>
    Public Sub TerminarVenta_ConElLimiteAlcanzadoAvisaYNoGuardaNada()
        Dim caja As frmCajaEntradas = CajaConTotal()
        FijarLimites(caja)
        ' Emptied first, so the zero count of L_VENTA proves the refused sale wrote no lines.
        Vaciar("L_VENTA", "Cabecera_Factura")

        Dim ventanas As List(Of Form) = CerrarModales(Sub() Pulsar(caja.cmdTerminarVenta))

        Dim aviso = Assert.IsType(Of Avisos.frmAvisoLimite)(Assert.Single(ventanas))
        Assert.Equal(StringResources.Mensaje(3485), aviso.Mensaje)
        Assert.Empty(Errores)
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM L_VENTA"))
    End Sub

    <Fact>
    Public Sub TicketsPorEntrada_GuardanLaCuentaYElTemporizadorLaResalta()
        Dim caja As frmCajaEntradas = NuevaCaja()

        ' Button 2 of the consumption row and button 3 of the cloakroom row set the private
        ' counters to 2 and 3. One timer tick then paints only those two buttons with
        ' color_resalto.
        Pulsar(caja.cmdCons2)
        Pulsar(caja.cmdRop3)
        Lanzar(caja.tmrResalto, "OnTick", EventArgs.Empty)

        Assert.Equal({2, 3}, {Campo(caja, "_consumptionTickets"), Campo(caja, "_cloakroomTickets")})
        Assert.Equal({caja.color_boton, caja.color_resalto, caja.color_boton}, {caja.cmdCons1.BackColor, caja.cmdCons2.BackColor, caja.cmdCons3.BackColor})
        Assert.Equal({caja.color_boton, caja.color_boton, caja.color_resalto}, {caja.cmdRop1.BackColor, caja.cmdRop2.BackColor, caja.cmdRop3.BackColor})
    End Sub

    <Fact>
    Public Sub Impresoras_SeAbreYSeParaEnLosNombresDeColumnaOcultos()
        Dim caja As frmCajaEntradas = NuevaCaja()
        Vaciar("impresoras")
        Bd().GrabacionBD("INSERT INTO impresoras (codigo, nombre) VALUES (1, 'Tickets')")

        ' The printer window still opens, and the single recorded error is an ArgumentException
        ' thrown inside cargarimpresorasdisponibles.
        Dim ventanas As List(Of Form) = CerrarModales(Sub() Pulsar(caja.cmdImpresora))

        Assert.IsType(Of frmImpresoras)(Assert.Single(ventanas))
        Assert.Contains("cargarimpresorasdisponibles", Assert.IsType(Of ArgumentException)(Assert.Single(Errores)).StackTrace)
    End Sub

    <Fact>
    Public Sub CierreDeCaja_AbreSuVentana()
        Dim caja As frmCajaEntradas = NuevaCaja()

        Assert.IsType(Of ConteoCierreCaja.frmCierreCaja)(Assert.Single(CerrarModales(Sub() Pulsar(caja.cmdCierre))))
    End Sub

    <Fact>
    Public Sub Salir_CierraLaCajaYLaSiguienteLlamadaDaOtra()
        ' After cmdSalir disposes the till, Instance with the same arguments must build a new form
        ' rather than hand back the disposed one.
        Dim caja As frmCajaEntradas = frmCajaEntradas.Instance(Bd()._conexion, "1", "2026", "ESP")

        Pulsar(caja.cmdSalir)

        Assert.True(caja.IsDisposed)
        Assert.NotSame(caja, frmCajaEntradas.Instance(Bd()._conexion, "1", "2026", "ESP"))
    End Sub

End Class
