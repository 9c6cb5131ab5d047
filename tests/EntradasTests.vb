Imports AppCore
Imports Caja_Entradas

''' <summary>J11: the entry types window (frmSelEntradas).</summary>
Public Class EntradasTests

    Private Function VentanaConDosEntradas() As frmSelEntradas
        Vaciar("ENTRADA", "OPCIONES", "OPCIONES2")
        ' Two entry types with prices 4.5 and 2 and tax rates 21 and 10, which the selection test
        ' expects back in GlobalState.
        Bd().GrabacionBD("INSERT INTO ENTRADA (codigo, nombre, precio, iva) VALUES (1, 'Adulto', 4.5, 21)")
        Bd().GrabacionBD("INSERT INTO ENTRADA (codigo, nombre, precio, iva) VALUES (2, 'Niño', 2, 10)")
        GlobalState.DecimalPlaces = 2
        NuevaCaja()
        Return New frmSelEntradas()
    End Function

    <Fact>
    Public Sub Lista_MarcaLaEntradaElegidaYBorrarQuitaLaDeSuFila()
        Dim ventana As frmSelEntradas = VentanaConDosEntradas()
        ' With code "2" current, Load highlights only the Niño row, using Button1's back colour.
        ' Clicking the Borrar column of row 0 then removes Adulto from both the grid and ENTRADA,
        ' leaving code 2.
        GlobalState.EntryCode = "2"

        Lanzar(ventana, "OnLoad", EventArgs.Empty)
        Assert.Equal({"Adulto", "Niño"}, ventana.grid.Rows.Cast(Of DataGridViewRow).Select(Function(f) f.Cells("nombre").Value))
        Assert.Equal({Color.Empty, ventana.Button1.BackColor}, ventana.grid.Rows.Cast(Of DataGridViewRow).Select(Function(f) f.DefaultCellStyle.BackColor))

        Lanzar(ventana.grid, "OnCellClick", New DataGridViewCellEventArgs(ventana.Borrar.Index, 0))
        Assert.Equal("Niño", ventana.grid.Rows.Cast(Of DataGridViewRow).Single().Cells("nombre").Value)
        Assert.Equal(2L, Valor("SELECT codigo FROM ENTRADA"))
    End Sub

    <Fact>
    Public Sub Elegir_DesdeCambiaPrecioPasaPrecioImpuestoCodigoYNombreAntesDeSuGuardadoOculto()
        VentanaConDosEntradas()
        Dim caja As frmCajaEntradas = NuevaCaja()
        GlobalState.EntryCode = "1"

        Dim ventanas As List(Of Form) = CerrarModales(Sub() Pulsar(caja.cmdCambiaPrecio),
                                                      Sub(f)
                                                          Dim ventana As frmSelEntradas = DirectCast(f, frmSelEntradas)
                                                          ' Cell (0, 1) picks the second row, Niño. Accepting
                                                          ' must move code "2", its name, price 2 and tax 10
                                                          ' into GlobalState, replacing the code "1" set
                                                          ' before. Exactly one error is then recorded, raised
                                                          ' from GuardoEntrada.
                                                          Lanzar(ventana.grid, "OnCellClick", New DataGridViewCellEventArgs(0, 1))
                                                          Pulsar(ventana.cmdAceptar)
                                                      End Sub)

        Assert.IsType(Of frmSelEntradas)(Assert.Single(ventanas))
        Assert.Equal({"2", "Niño"}, {GlobalState.EntryCode, GlobalState.EntryName})
        Assert.Equal({2.0, 10.0}, {GlobalState.EntryPrice, GlobalState.TaxRate})
        Assert.Contains("GuardoEntrada", Assert.Single(Errores).StackTrace)
    End Sub

    <Fact>
    Public Sub Alta_ConVeriFactuRechazaUnImpuestoNoValidoYElValidoPasaAlGuardado()
        Dim ventana As frmSelEntradas = VentanaConDosEntradas()
        ' These two option rows switch on the VeriFactu check. Under it, tax 12 is refused with an
        ' "Error de datos" window and no error. Tax 21 opens nothing and goes on to
        ' GuardarCambios, whose single recorded error leaves ENTRADA at two rows.
        Bd().GrabacionBD("INSERT INTO OPCIONES (opcion, valor1) VALUES ('AUTFACT', 'ACTIVADA')")
        Bd().GrabacionBD("INSERT INTO OPCIONES2 (opcion) VALUES ('VERIF_FACTU_CONSENT')")
        ventana.txt_nombre.Text = "Jubilado"

        ventana.txt_impuesto.Text = "12"
        Dim aviso As Form = Assert.Single(CerrarModales(Sub() Pulsar(ventana.cmdGuardar)))
        Assert.Equal("Error de datos", aviso.Text)
        Assert.Empty(Errores)

        ventana.txt_impuesto.Text = "21"
        Assert.Empty(CerrarModales(Sub() Pulsar(ventana.cmdGuardar)))
        Assert.Contains("GuardarCambios", Assert.Single(Errores).StackTrace)
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM ENTRADA"))
    End Sub

    <Fact>
    Public Sub Teclado_EscribeEnElCampoQueTieneElFoco()
        Dim ventana As frmSelEntradas = VentanaConDosEntradas()
        ' Focus on the tax box: 2 and 1 give "21", Button2 appends the point, 5 gives "21.5" and
        ' CE removes it again, leaving "21.".
        Lanzar(ventana.txt_impuesto, "OnGotFocus", EventArgs.Empty)

        For Each tecla As Button In {ventana.bt_2, ventana.bt_1, ventana.Button2, ventana.bt_5, ventana.bt_ce}
            Pulsar(tecla)
        Next

        Assert.Equal("21.", ventana.txt_impuesto.Text)
    End Sub

End Class
