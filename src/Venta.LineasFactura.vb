' Keeps the temporary lines of a sale in step with the product grid, the article stock and the
' sale totals. A whole-invoice discount rewrites each grid row's amounts and saves that row to the
' temporary line table. Rows of shared work also get their stored per-employee split rebuilt.
' After each row, the sale's base, tax, equivalence surcharge and discount are summed back from
' the temporary lines into the sale header. Other helpers update stock for an article and any
' child components, number the day's sales, check for linked return or device sales, and total a
' sale's lines.
Imports UtilidadesNet
Imports System.Data.SqlClient
Imports DisenoTicket
Imports FacturacionElectronica_PuntoVenta
Imports Impresoras
Imports AppCore

Partial Public Class Venta

    ' Columns of the sale grid, each named as its field.
    Private dgvcSubTotal As New DataGridViewTextBoxColumn With {.Name = "dgvcSubTotal"}
    Private dgvcRecargoEquivalencia As New DataGridViewTextBoxColumn With {.Name = "dgvcRecargoEquivalencia"}
    Private dgvcIVA As New DataGridViewTextBoxColumn With {.Name = "dgvcIVA"}
    Private dgvcDescuento As New DataGridViewTextBoxColumn With {.Name = "dgvcDescuento"}
    Private dgvcImporteRecargoEquivalencia As New DataGridViewTextBoxColumn With {.Name = "dgvcImporteRecargoEquivalencia"}
    ''' <summary>
    ''' A code of -1 in this column marks a shared-work line; the principal article and the work
    ''' done then identify its employee split.
    ''' </summary>
    Private dgvcCodArticulo As New DataGridViewTextBoxColumn With {.Name = "dgvcCodArticulo"}
    Private dgvcCodArticuloPrincipal As New DataGridViewTextBoxColumn With {.Name = "dgvcCodArticuloPrincipal"}
    Private dgvcTrabajoRealizado As New DataGridViewTextBoxColumn With {.Name = "dgvcTrabajoRealizado"}

    ''' <summary>
    ''' Applies cantidadFactura as a percentage to every grid row. The discounted amount replaces
    ''' the subtotal cell, so calling this twice on the same rows discounts the already discounted
    ''' amount again.
    ''' </summary>
    Private Sub AplicarDescuentoLineas(ByVal conexion As ConexionNet, ByVal codVenta As Long, ByVal cantidadFactura As Double, ByVal dgvproductos As DataGridView, ByVal txtIva As TextBox)
        Dim dgvrImpuestos As DataGridViewRow
        Dim subtotal As Double
        Dim recargo_equivalencia As Double
        Dim descuento As Double
        Dim valor_descuento As Double
        Dim base_calculo As Double
        Dim impuesto_repercutido, impuesto_equivalencia As Double

        For Each dgvrImpuestos In dgvproductos.Rows
            subtotal = CDbl(dgvrImpuestos.Cells(dgvcSubTotal.Name).Value)
            recargo_equivalencia = CDbl(dgvrImpuestos.Cells(dgvcRecargoEquivalencia.Name).Value)

            ' For example, a subtotal of 50 with cantidadFactura 10 gives a discount of 5 and a
            ' discounted value of 45, which is also the base for both taxes.
            descuento = subtotal * (cantidadFactura / 100)

            valor_descuento = subtotal - descuento

            base_calculo = subtotal - descuento


            ' Both taxes are computed on the discounted base, using the row's VAT and surcharge
            ' percentages and the global VAT setting.
            impuesto_repercutido = ObtenerValorImpuesto(GlobalState.UsesVat, base_calculo, CDbl(dgvrImpuestos.Cells(dgvcIVA.Name).Value))
            impuesto_equivalencia = ObtenerValorImpuesto(GlobalState.UsesVat, base_calculo, CDbl(dgvrImpuestos.Cells("dgvcPorcentajeRecargoEquivalencia").Value))

            ' The amounts are rounded differently: the subtotal to the configured decimal places,
            ' the discount to 4 places and both tax amounts to 3.
            dgvrImpuestos.Cells(dgvcSubTotal.Name).Value = Math.Round(valor_descuento, GlobalState.DecimalPlaces)
            dgvrImpuestos.Cells(dgvcDescuento.Name).Value = Math.Round(descuento, 4)
            dgvrImpuestos.Cells("dgvcImporteIVA").Value = Math.Round(impuesto_repercutido, 3)
            dgvrImpuestos.Cells(dgvcImporteRecargoEquivalencia.Name).Value = Math.Round(impuesto_equivalencia, 3)


            ' The row is saved after its cells are updated, so the temporary line holds the
            ' discounted figures that ActualizarTotalesVenta then sums.
            GrabarDetalleFacturaTemp(conexion, dgvrImpuestos, False)

            Dim codArticulo As Long = dgvrImpuestos.Cells(dgvcCodArticulo.Name).Value

            If codArticulo = -1 Then
                ' The employee list is read with the NoSelection code as the article, together
                ' with the row's principal article and work description.
                Dim listaEmpleadosCompartido = GetSharedEmployeeCodes(conexion, GlobalState.NoSelection, dgvrImpuestos.Cells(dgvcCodArticuloPrincipal.Name).Value, dgvrImpuestos.Cells(dgvcTrabajoRealizado.Name).Value)

                ' Each employee gets an equal share of the discounted value; 45 split among 3
                ' employees gives 15 each.
                Dim importeDividido As Double = valor_descuento / (listaEmpleadosCompartido.Count)

                ' Existing split lines for this principal article and work are deleted before the
                ' new ones are added, so the split is replaced rather than added to.
                conexion.GrabacionBD("DELETE FROM LineasFacturaTempVentasCompartidas where codArticuloPrincipal=" & dgvrImpuestos.Cells(dgvcCodArticuloPrincipal.Name).Value & " and codVenta=" & codVenta & " And trabajoRealizado='" & Replace(CStr(dgvrImpuestos.Cells(dgvcTrabajoRealizado.Name).Value), "'", "''") & "'")

                For Each codEmpleado In listaEmpleadosCompartido
                    AñadirEmpleadoVentaCompartidaTemp(conexion, codVenta, codEmpleado, dgvrImpuestos.Cells(dgvcCodArticuloPrincipal.Name).Value, dgvrImpuestos.Cells(dgvcTrabajoRealizado.Name).Value, importeDividido, obtenerComisionCompartidaXCodEmpleado(conexion, codEmpleado))
                Next

            End If

            ' Totals are recomputed once per row inside the loop, so the header matches all lines
            ' only after the last row.
            ActualizarTotalesVenta(conexion, codVenta, txtIva)
        Next

    End Sub
    ''' <summary>
    ''' Sums base, surcharge, tax and discount over every temporary line of the sale. It writes them
    ''' to the VentasTemp row and shows the base sum in txtIva. When the sale has no lines, the sums
    ''' come back as DBNull and are stored as 0.
    ''' </summary>
    Private Sub ActualizarTotalesVenta(ByVal conexion As ConexionNet, ByVal codVenta As Long, ByVal txtIva As TextBox)
        Dim consultaGrosor = "SELECT SUM(ImporteSinRecargoEquivalencia) AS Base, SUM(ImporteRecargoEquivalencia)as IvaRecargoEquivalencia, SUM(iva)as Iva,SUM(Descuento)as Descuento From LineasFacturaTemp where codVenta=" & codVenta
        Dim drGrosor As DataTableReader = conexion.ConsultaBD_DataTableReader(consultaGrosor)
        If drGrosor.Read Then

            Dim consultaActualizarNumeros As String = "importeUltBaseCalculo='" & IIf(IsDBNull(drGrosor.Item("Base")), 0, drGrosor.Item("Base")) & "',"
            consultaActualizarNumeros &= "ImporteUltImpuestoCalculado='" & IIf(IsDBNull(drGrosor.Item("Iva")), 0, drGrosor.Item("Iva")) & "',"
            consultaActualizarNumeros &= "ImporteUltImpuestoEquivalencia='" & IIf(IsDBNull(drGrosor.Item("IvaRecargoEquivalencia")), 0, drGrosor.Item("IvaRecargoEquivalencia")) & "',"
            consultaActualizarNumeros &= "ImporteUltimoDescuento='" & IIf(IsDBNull(drGrosor.Item("Descuento")), 0, drGrosor.Item("Descuento")) & "',"

            conexion.Update_BD_Local("VentasTemp", consultaActualizarNumeros, "", False, "codVenta=" & codVenta, False, "", "", "", -1)
            ' The text box shows the summed base formatted to the configured decimals, and its Tag
            ' holds the same formatted string.
            txtIva.Text = FormatNumber(IIf(IsDBNull(drGrosor.Item("Base")), 0, drGrosor.Item("Base")), GlobalState.DecimalPlaces)
            txtIva.Tag = (FormatNumber(IIf(IsDBNull(drGrosor.Item("Base")), 0, drGrosor.Item("Base")), GlobalState.DecimalPlaces))
        End If
    End Sub
    ''' <summary>
    ''' Returns the employee codes of every shared-sale row that matches the article, principal
    ''' article and work done, in reader order. The list is empty when none match.
    ''' </summary>
    Private Function GetSharedEmployeeCodes(ByVal conexion As ConexionNet, ByVal codArticulo As Long, ByVal codArticuloPrincipal As Long, ByVal trabajoRealizado As String) As List(Of Long)
        Dim empleados As New List(Of Long)
        ' Single quotes in the work description are doubled so the text stays inside its SQL
        ' literal.
        Dim dr As DataTableReader = conexion.ConsultaBD_DataTableReader("SELECT * from FacturacionTempVentasCompartidas where codArticulo=" & codArticulo & " and codArticuloPrincipal =" & codArticuloPrincipal & " And trabajoRealizado='" & Replace(trabajoRealizado, "'", "''") & "'")
        While dr.Read
            empleados.Add(dr.Item("codEmpleado"))
        End While
        Return empleados
    End Function
    ''' <summary>
    ''' Builds a column='value' list and inserts one line into LineasVentaTemp, dated today as a
    ''' short date string.
    ''' </summary>
    Private Sub GrabarLineaVentaTemp(ByVal descripcion As String, ByVal codArticulo As String, ByVal precio As Double,
                               ByVal codVenta As Long, ByVal serieHistorico As Boolean)
        Dim consultaGrabacionVenta As String = ""
        consultaGrabacionVenta &= "descripcion='" & Replace(descripcion, "'", "''") & "',"
        consultaGrabacionVenta &= "codarticulo='" & Replace(codArticulo, "'", "''") & "',"
        consultaGrabacionVenta &= "importeTotal='" & precio & "',"
        consultaGrabacionVenta &= "fecha='" & Now.ToShortDateString() & "',"
        consultaGrabacionVenta &= "codVenta='" & codVenta & "',"
        ' The historic-series flag is stored as 1 or 0.
        If serieHistorico = True Then
            consultaGrabacionVenta &= "facturadoHistorico=1"
        Else
            consultaGrabacionVenta &= "facturadoHistorico=0"

        End If

        GlobalState.NetConnection.Insert_BD_Local("LineasVentaTemp", consultaGrabacionVenta, _terminalCode, IsPosted, "")
    End Sub

    ''' <summary>
    ''' Updates stock for an article and, when it has child articles, for each child too. numLinea
    ''' is passed by reference and rises by one per update. For example, a parent with two children
    ''' starting at 5 ends at 8.
    ''' </summary>
    Private Sub ActualizarStockConComponentes(ByVal codArticulo As String, ByVal cantidad As Double, ByVal importe As String, ByRef numLinea As Integer)
        If HasChildRecords(codArticulo) Then
            ActualizarStockArticulo(codArticulo, cantidad, False, CDbl(importe), numLinea, -1)
            numLinea += 1

            Dim dr As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT * FROM articulos WHERE codArticuloPadre=" & CLng(codArticulo))
            While dr.Read
                ' A child's quantity is the sold quantity times its per-parent quantity; selling 3
                ' of a parent whose child has cantidad 2 takes 6 of that child.
                ActualizarStockArticulo(CStr(dr.Item("codArticulo")), CDbl(cantidad * dr.Item("cantidad")), True, CDbl(importe), numLinea, CLng(codArticulo))
                numLinea += 1
            End While
        Else
            ActualizarStockArticulo(codArticulo, cantidad, False, CDbl(importe), numLinea, -1)
            numLinea += 1
        End If
    End Sub

    Private Sub ActualizarStockArticulo(ByVal codArticulo As String, ByVal cantidad As Double, ByVal esComponente As Boolean, ByVal importe As Double, ByVal numLinea As Integer, ByVal codArticuloPadre As Long)
        Dim consultaStock As String = ""
        ' Reads the current counters and writes new ones. With 10 sold and 4 in stock, selling 3
        ' stores 13 sold and 1 in stock.
        consultaStock &= "unidadesVendidas='" & CStr(GetSoldUnits(GlobalState.NetConnection, codArticulo) + cantidad) & "',"
        consultaStock &= "existencias='" & CStr(GetStockUnits(GlobalState.NetConnection, codArticulo) - cantidad) & "',"

        GlobalState.NetConnection.Update_BD_Local("articulos", consultaStock, CStr(IsPosted), IsPosted, "codArticulo=" & CLng(codArticulo), False, "", "", "", -1)
    End Sub

    ''' <summary>The article's units sold so far; 0 when it has none or no row.</summary>
    Private Function GetSoldUnits(ByVal conexion As ConexionNet, ByVal codArticulo As String) As Double
        ' codArticulo must be numeric text, because CLng converts it before the parameterised
        ' query.
        Dim unidades As Object = EjecutarConParametros(conexion, "SELECT unidadesVendidas FROM articulos WHERE codArticulo=?", CLng(codArticulo))
        Return If(unidades Is Nothing OrElse IsDBNull(unidades), 0, CDbl(unidades))
    End Function

    ''' <summary>The article's units in stock; 0 when it has none or no row.</summary>
    Private Function GetStockUnits(ByVal conexion As ConexionNet, ByVal codArticulo As String) As Double
        Dim unidades As Object = EjecutarConParametros(conexion, "SELECT existencias FROM articulos WHERE codArticulo=?", CLng(codArticulo))
        Return If(unidades Is Nothing OrElse IsDBNull(unidades), 0, CDbl(unidades))
    End Function

    ''' <summary>
    ''' Returns one more than the highest sale number recorded today for Tienda 9999, or 1 when
    ''' today has none. For example, a maximum of 7 gives 8.
    ''' </summary>
    Private Function GetNextSequence() As Integer


        Dim consultaMaximo = ""

        Dim formato = "dd/MM/yyyy"

        ' When the connection string contains either of two markers, the date is matched with a
        ' two-digit year instead of four.
        If LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("jaltenor") Or LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("glasses") Then
            formato = "dd/MM/yy"

        End If

        consultaMaximo = "SELECT MAX(numventa) as maximoNumero from ventas where fecha='" & Format(Now, formato) & "' and Tienda=9999"

        Dim drMaximo As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(consultaMaximo)
        If drMaximo.Read Then
            If IsDBNull(drMaximo.Item("maximoNumero")) Then
                Return 1

            Else
                Return Val(drMaximo.Item("maximoNumero")) + 1
            End If
        Else
            Return 1
        End If



    End Function

    ''' <summary>
    ''' True when at least one article names this code as its parent; only the first row is read.
    ''' </summary>
    Private Function HasChildRecords(ByVal codArticulo As String) As Boolean
        Dim devuelto As Boolean = False

        Dim dr As DataTableReader = (GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT * FROM articulos WHERE codArticuloPadre=" & CLng(codArticulo)))
        If dr.Read Then
            devuelto = True
        End If

        Return devuelto
    End Function
    ''' <summary>
    ''' True when no return sale (devolucion = 1) in that store points back to numVenta through
    ''' codVentaDev.
    ''' </summary>
    Private Function NoTieneDevolucion(ByVal conexion As ConexionNet, ByVal numVenta As Long, ByVal tiendaVenta As Long) As Boolean
        Dim devuelto As Boolean = True

        Dim dr As DataTableReader = conexion.ConsultaBD_DataTableReader("SELECT * from ventas where codVentaDev = " & numVenta & " And numeroTienda = " & tiendaVenta & " And devolucion = 1")

        If dr.Read Then
            devuelto = False
        End If
        Return devuelto
    End Function

    ''' <summary>
    ''' True when no device sale in that store points back to numVenta through codVentaAparato.
    ''' </summary>
    Private Function NoTieneVentaAparato(ByVal numVenta As Long, ByVal tiendaVenta As Long) As Boolean
        Dim devuelto As Boolean = True

        Dim dr As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT * from ventas where codVentaAparato = " & numVenta & " And numeroTienda = " & tiendaVenta & " And ventaAparato = 1")

        If dr.Read Then
            devuelto = False
        End If
        Return devuelto
    End Function
    ''' <summary>
    ''' Sums importeTotal over the sale's temporary lines and returns 0 when there are none.
    ''' </summary>
    Private Function ObtenerImporteVenta(ByVal conexion As ConexionNet, ByVal codventa As String) As Double
        Dim resultado As Double = 0
        Dim dr As DataTableReader = conexion.ConsultaBD_DataTableReader("SELECT sum(importeTotal) as total from LineasFacturaTemp where codVenta=" & CLng(codventa))
        If dr.Read Then
            resultado = IIf(IsDBNull(dr.Item("total")), 0, dr.Item("total"))
        End If

        Return resultado
    End Function
End Class
