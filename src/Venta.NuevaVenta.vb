Imports System.Data.OleDb
Imports UtilidadesNet
Imports AppCore

Partial Public Class Venta

    'OBTENER INDICE DE EMPLEADO QUE VA A HACER LA VENTA SI EXISTE---------------------------
    Private Function FindRowIndexForProduct(ByVal ItemParametro As GlobalState.ProductItem, ByVal codEmp As Long, ByVal dataGridView1 As DataGridView, ByVal cantidad As Double, ByVal importe As Double) As Integer

        'Devuelve -1 si el empleado del item de venta al que pertenece, no esta en la venta compartida
        'Devuelve posicion >=0 si encuentra en la venta compartida el empleado con dicho item

        Dim empEncontrado As Integer = -1
        ' k walks the grid rows from the top, and the index of the first row that matches is the
        ' one returned.
        Dim k As Integer = 0
        Dim encontrado As Boolean = False

        ' The loop ends at the first matching row or after the last row. An empty grid skips the
        ' loop, so the result stays -1.
        While encontrado = False And k < dataGridView1.Rows.Count

            ' A row matches only when the item code, quantity, amount and employee cells all equal
            ' the arguments. For example, code 7, quantity 2, amount 10 and employee 3 match only
            ' a row holding all four of those values.
            If dataGridView1.Rows(k).Cells(Campos.CodItem).Value = ItemParametro.Code And
                dataGridView1.Rows(k).Cells(Campos.cantidad).Value = cantidad And
                dataGridView1.Rows(k).Cells(Campos.importe).Value = importe And
                dataGridView1.Rows(k).Cells(Campos.CodEmp).Value = codEmp Then

                encontrado = True
            Else
                k = k + 1
            End If

        End While
        ' k is copied only on a match. For example, a match on the third row returns 2, and no
        ' match leaves -1.
        If encontrado = True Then
            empEncontrado = k
        End If

        Return empEncontrado

    End Function

    ''' <summary>
    ''' This is the same four-cell search as FindRowIndexForProduct, but for a PricingItem, and only
    ''' its Code is compared.
    ''' </summary>
    Private Function FindRowIndexForService(ByVal ItemParametro As GlobalState.PricingItem, ByVal codEmp As Long, ByVal dataGridView1 As DataGridView, ByVal cantidad As Double, ByVal importe As Double) As Integer

        'Devuelve -1 si el empleado del item de venta al que pertenece, no esta en la venta compartida
        'Devuelve posicion >=0 si encuentra en la venta compartida el empleado con dicho item

        Dim empEncontrado As Integer = -1
        Dim k As Integer = 0
        Dim encontrado As Boolean = False

        While encontrado = False And k < dataGridView1.Rows.Count

            If dataGridView1.Rows(k).Cells(Campos.CodItem).Value = ItemParametro.Code And
                dataGridView1.Rows(k).Cells(Campos.cantidad).Value = cantidad And
                dataGridView1.Rows(k).Cells(Campos.importe).Value = importe And
                dataGridView1.Rows(k).Cells(Campos.CodEmp).Value = codEmp Then

                encontrado = True
            Else
                k = k + 1
            End If

        End While
        If encontrado = True Then
            empEncontrado = k
        End If

        Return empEncontrado

    End Function



    ''' <summary>
    ''' Builds a SET list of "field=value," pairs for the FACTURAS header. Numbers go through Str,
    ''' which always writes a period as the decimal separator whatever the regional settings, so
    ''' 12.5 becomes " 12.5" in the SQL.
    ''' </summary>
    Public Sub AumentarTotalesCabeceraFactura(ByVal bd As ConexionNet, ByVal total As Double, ByVal impuesto As Double, ByVal impuesto2 As Double, ByVal descuento As Double)
        Dim MiUpdate As String = ""
        'Importante: El campo IOC2 se utilizara como impuesto
        'Importante: el campo COMENTARIOS de la tabla FACTURAS, se utilizara
        ' como Descuento.

        MiUpdate = "TOTAL=" & Str(total) & ","
        ' The tax amount is stored in IOC2, as the note above says.
        MiUpdate = MiUpdate + "IOC2=" & Str(impuesto) & ","
        ' The discount is stored in the COMENTARIOS column.
        MiUpdate = MiUpdate + "COMENTARIOS=" & Str(descuento) & ","

        ' The update targets the FACTURAS row whose CODIGO is GlobalState.CurrentSaleNumber2, so
        ' NuevaVenta, which sets that number, must have run for the current sale first.
        bd.Update_BD_Local("FACTURAS", MiUpdate, "", False, "CODIGO=" & GlobalState.CurrentSaleNumber2, False, "", "", "", -1L)

    End Sub

    ''' <summary>
    ''' Unlike AumentarTotalesCabeceraFactura, the sale number comes from the caller and not from
    ''' the shared state.
    ''' </summary>
    Public Sub AsignarClienteCabeceraFactura(ByVal bd As ConexionNet, ByVal NumVentaParametro As Long, ByVal codCliente As Long)

        bd.Update_BD_Local("FACTURAS", "COD_CLIENTE=" & codCliente & ",", "", False, "CODIGO=" & NumVentaParametro, False, "", "", "", -1L)

    End Sub

    ''' <summary>
    ''' Takes a new sale number from ObtenerNumVenta and keeps it in GlobalState.CurrentSaleNumber2,
    ''' which AumentarTotalesCabeceraFactura and AplicarDescuento read later. It then writes one
    ''' IMPORTACIONPV row describing the opened sale.
    ''' </summary>
    Public Sub NuevaVenta(ByVal bd As ConexionNet, ByVal codCliente As Long, ByVal empleado As String, ByVal codEmpleado As String, ByVal codMesa As Long, ByVal codSalon As Long)

        Dim MiInsert As String = ""
        ' This must come before the string is built, because the number is the CODIGO of the new
        ' row.
        GlobalState.CurrentSaleNumber2 = ObtenerNumVenta(bd)

        MiInsert = MiInsert + "CODIGO=" & GlobalState.CurrentSaleNumber2 & ","
        ' Date and time use the short formats of the current culture, so the stored text depends
        ' on the machine's regional settings.
        MiInsert = MiInsert + "FECHA='" & System.DateTime.Now.ToShortDateString & "',"
        MiInsert = MiInsert + "COD_CLIENTE='" & codCliente & "',"
        ' Doubling single quotes keeps an employee name such as O'Brien inside the SQL string
        ' literal.
        MiInsert = MiInsert + "EMPLEADO='" & Replace(empleado, "'", "''") & "',"
        MiInsert = MiInsert + "HORA='" & System.DateTime.Now.ToShortTimeString & "',"
        MiInsert = MiInsert + "CLAVE_E='" & codEmpleado & "',"
        MiInsert = MiInsert + "SERIE='" & GlobalState.CurrentWaiterCode & "',"
        MiInsert = MiInsert + "COD_ALBARAN='" & GlobalState.CurrentUser & "',"
        MiInsert = MiInsert + "OPERACION='',"
        MiInsert = MiInsert + "NOMBRE_COMERCIAL='',"
        MiInsert = MiInsert + "COD_GRUPO='',"
        MiInsert = MiInsert + "NOMBRE_GRUPO='',"
        MiInsert = MiInsert + "COD_FAMILIA='',"
        MiInsert = MiInsert + "NOMBRE_FAMILIA='',"
        MiInsert = MiInsert + "COD_ARTICULO='',"
        MiInsert = MiInsert + "NOMBRE_ARTICULO='',"
        MiInsert = MiInsert + "COD_BARRAS='',"
        MiInsert = MiInsert + "IVA_ARTICULO='',"
        ' The table code goes into NOMBRE_MESA and the room code into NOMBRE_SALON, while
        ' CODIGOMESA and CODSALON are left empty.
        MiInsert = MiInsert + "NOMBRE_MESA='" & codMesa & "',"
        MiInsert = MiInsert + "CODIGOMESA='',"
        MiInsert = MiInsert + "NOMBRE_SALON='" & codSalon & "',"
        MiInsert = MiInsert + "CODSALON='',"
        Dim serie As String = ""
        MiInsert = MiInsert + "" & serie & ","
        MiInsert = MiInsert + "" & serie & ","
        MiInsert = MiInsert + "" & GlobalState.CurrentUser & ","
        MiInsert = MiInsert + ""

        ' The row is written with this terminal's code and a posted flag of False.
        bd.Insert_BD_Local("IMPORTACIONPV", MiInsert, _terminalCode, False, "")

    End Sub

    ''' <summary>
    ''' Returns 0 when CAMAREROS has no row with this CODIGO. Otherwise it returns that row's
    ''' COMISION_COMPARTIDA.
    ''' </summary>
    Public Function obtenerComisionCompartidaXCodEmpleado(ByVal bd As ConexionNet, ByVal codigo As Long) As Double

        Dim porcentajeComision As Double = 0
        Dim MyDataReader2 = bd.ConsultaBD_DataTableReader("SELECT COMISION_COMPARTIDA FROM CAMAREROS WHERE CODIGO=" & codigo)
        If MyDataReader2.Read Then
            porcentajeComision = MyDataReader2("COMISION_COMPARTIDA")
        End If
        MyDataReader2.Close()

        Return porcentajeComision
    End Function

    'COMPROBAR Y ANADIR EMPLEADOS A VENTA COMPARTIDA
    Public Sub AñadirEmpleadoVentaCompartidaTemp(ByVal bd As ConexionNet, ByVal NumVentaParametro As Long, ByVal codEmp As Long, ByVal codItem As Long, ByVal tipo_Item As String, ByVal importe As Double, ByVal porcentajeComision As Double)

        'SI NO EXISTE EL OPERARIO EN LA VENTA DEBE AÑADIRLO
        Dim MyDataReader = bd.ConsultaBD_DataTableReader("SELECT CODVENTA,CODEMP,CODITEM FROM VENTASCOMPARTIDAS where CODVENTA=" & NumVentaParametro & " and CODEMP=" & codEmp & " and CODITEM=" & codItem & " and TIPOITEM='" & Replace(tipo_Item, "'", "''") & "'")
        ' The key is sale, employee, item and item type. When a row with that key already exists
        ' nothing is written, so the first percentage and amount stored for that key are kept.
        If MyDataReader.Read Then
            'La venta compartida ya existe:
        Else

            Dim tempMiInsert As String = ""
            tempMiInsert = tempMiInsert + "CODVENTA=" & NumVentaParametro & ","
            tempMiInsert = tempMiInsert + "CODEMP=" & codEmp & ","
            tempMiInsert = tempMiInsert + "CODITEM=" & codItem & ","
            tempMiInsert = tempMiInsert + "PORCENTAJE=" & Str(porcentajeComision) & ","
            tempMiInsert = tempMiInsert + "TIPOITEM='" & Replace(tipo_Item, "'", "''") & "',"
            ' The amount is rounded to two decimals with halves going away from zero. For example,
            ' 2.125 becomes 2.13 and -2.125 becomes -2.13.
            tempMiInsert = tempMiInsert + "IMPORTE=" & Str(Math.Round(importe, 2, MidpointRounding.AwayFromZero)) & ","

            bd.Insert_BD_Local("VENTASCOMPARTIDAS", tempMiInsert, _terminalCode, False, "")

        End If
        MyDataReader.Close()

    End Sub
    ''' <summary>
    ''' Reads CONFIG_COMAND from the FORMAS_PAGO row whose CODIGO is the current user. It holds
    ''' comma-separated connection settings, which are handed to the cash drawer.
    ''' </summary>
    Public Sub AbrirCajetin(ByVal bd As ConexionNet, ByVal con As OleDbConnection)

        Dim MyDataReader4 = bd.ConsultaBD_DataTableReader("SELECT CONFIG_COMAND FROM FORMAS_PAGO where CODIGO='" & Replace(GlobalState.CurrentUser, "'", "''") & "'")
        If MyDataReader4.Read Then
            If Not IsDBNull(MyDataReader4("CONFIG_COMAND")) Then

                Dim conexname As String = ""
                Dim puerto As String = ""
                Dim bauds As String = ""
                Dim paridad As String = ""
                Dim databits As String = ""

                ' Each of the first four fields is taken only when at least one more piece follows
                ' it, while databits needs five pieces. For example, "A,COM1,9600" gives UBound 2,
                ' so conexname is "A", puerto is "COM1" and bauds stays empty.
                If UBound(Split(MyDataReader4("CONFIG_COMAND"), ",")) > 0 Then conexname = Split(MyDataReader4("CONFIG_COMAND"), ",")(0)
                If UBound(Split(MyDataReader4("CONFIG_COMAND"), ",")) > 1 Then puerto = Split(MyDataReader4("CONFIG_COMAND"), ",")(1)
                If UBound(Split(MyDataReader4("CONFIG_COMAND"), ",")) > 2 Then bauds = Split(MyDataReader4("CONFIG_COMAND"), ",")(2)
                If UBound(Split(MyDataReader4("CONFIG_COMAND"), ",")) > 3 Then paridad = Split(MyDataReader4("CONFIG_COMAND"), ",")(3)
                If UBound(Split(MyDataReader4("CONFIG_COMAND"), ",")) >= 4 Then databits = Split(MyDataReader4("CONFIG_COMAND"), ",")(4)

                ' The drawer is opened only when the row exists and CONFIG_COMAND is not null. Any
                ' field not taken above is passed as an empty string.
                Dim cajon As New DisenoTicket.CajonMonedas
                cajon.Abrir(GlobalState.CurrentSaleNumber, GlobalState.ReceiptPrinter, conexname, puerto, bauds, paridad, databits)

            End If
        End If
        MyDataReader4.Close()

    End Sub

    ''' <summary>
    ''' Turns either kind of discount into a percentage for AplicarDescuentoLineas. An amount of 5
    ''' on a total of 20 gives 5 / 20 * 100 = 25%.
    ''' </summary>
    Public Sub AplicarDescuento(ByVal bd As ConexionNet, ByVal tipo As String, ByVal importe As Double, ByVal grid As DataGridView, ByVal cajaTotal As TextBox)
        Dim porcentaje As Double
        Select Case tipo
            Case Campos.descEuros
                ' The text box is converted to Double with the current culture's number format.
                Dim total As Double = cajaTotal.Text
                porcentaje = importe / total * 100
            Case Campos.descPorcentaje
                ' Any tipo matching neither case leaves porcentaje at its default of 0.
                porcentaje = importe
        End Select
        ' The discount is applied to the sale in GlobalState.CurrentSaleNumber2.
        AplicarDescuentoLineas(bd, GlobalState.CurrentSaleNumber2, porcentaje, grid, cajaTotal)


    End Sub
End Class
