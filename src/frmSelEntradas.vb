Imports System.ComponentModel
Imports AppCore
Imports FacturacionElectronicaPV
Imports UtilidadesNet


''' <summary>
''' Lists the rows of the ENTRADA table in a grid and lets the user pick one, delete one or add a
''' new one, and passes the picked row back to the caller through GlobalState. The constructor
''' builds the colour helper and then runs lanzarPrincipal, which creates the controls, resizes them
''' and applies permissions. Load then positions the add panel and fills the grid. Clicking a row
''' fills the labels and shows frSeleccion, and cmdAceptar copies those labels into GlobalState,
''' records the choice in a temporary table and closes with OK. cmdnuevo opens frAlta, and
''' cmdGuardar validates through ComprobarCampos, inserts a row with the next free code and reloads
''' the grid. The focus handlers keep the active text box in campoTeclado, and every on-screen
''' keyboard button writes into that box through EscribirTeclado.
''' </summary>
Public Class frmSelEntradas

    ''' <summary>
    ''' Holds the design-time size read from the resizer until lanzarPrincipal overwrites it with
    ''' the size after scaling.
    ''' </summary>
    Dim anchoForm As Double
    Dim altoForm As Double

    ''' <summary>
    ''' Created in New before lanzarPrincipal runs, because lanzarPrincipal and the focus handlers
    ''' both use it.
    ''' </summary>
    Dim colores As ColorearNet

    ''' <summary>
    ''' InitializeComponent must run first, because colouring and resizing both act on controls that
    ''' do not exist before it.
    ''' </summary>
    Sub lanzarPrincipal()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        'Aplicamos los colores al formulario
        colores.ColorearFormulario(Me)

        'Cargo las dimensiones originales
        GlobalState.Resizer.ObtenerDimensiones(anchoForm, altoForm)

        'Cambio las dimensiones del formulario para la resolución del monitor
        GlobalState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, anchoForm, altoForm, True)
        ' After scaling, the stored dimensions become the actual form size instead of the design
        ' size.
        anchoForm = Me.Width
        altoForm = Me.Height

        AplicarPermisos()
    End Sub

    Private Sub AplicarPermisos()
        If GlobalState.LogoPath <> "ADMIN" Then


        End If
    End Sub

    Dim EsConexionAntigua As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so the value assigned in New replaces
    ''' this default.
    ''' </summary>
    Dim NumeroEntradas As String = StringResources.Texto(6193)

    ''' <summary>
    ''' Filters characters typed into the price and tax boxes and characters sent by the on-screen
    ''' keyboard.
    ''' </summary>
    Dim _Validar As New ComprobacionesNet
    Public Sub New()

        ' The colour settings are looked up by connection, company and fiscal year, plus a key
        ' made of the assembly name, a dot and the full type name of this form.
        colores = New ColorearNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)

        'Cargar propiedades y controles 
        lanzarPrincipal()

        ' LCase lowercases the connection string, so the match ignores its case, while the
        ' resource texts are compared as they are; because the operator is Or rather than OrElse,
        ' both Contains calls always run.
        If LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains(StringResources.Texto(482)) Or LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains(StringResources.Texto(491)) Then

            EsConexionAntigua = True
            NumeroEntradas = StringResources.Texto(6214)
        End If

    End Sub
    ''' <summary>
    ''' Leaves the GlobalState entry fields untouched, since only cmdAceptar writes them.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
        Me.DialogResult = DialogResult.Cancel

    End Sub


    ''' <summary>
    ''' A header click gives RowIndex -1 and is ignored. A click in the Borrar column deletes the
    ''' row straight away, and a click in any other column selects it.
    ''' </summary>
    Private Sub grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellClick

        'Si hay alguna fila seleccionada, puedo seguir
        If e.RowIndex > -1 Then

            Dim fila As Integer
            fila = e.RowIndex

            'Si se pulsa en la columna borrar, borramos esa entrada
            If (grid.Rows(fila).Cells("Borrar").ColumnIndex = e.ColumnIndex) Then
                ' codigo is concatenated unquoted into the DELETE, so it must be numeric.
                ' Reloading the grid afterwards drops the deleted row from the display.
                GlobalState.NetConnection.GrabacionBD("DELETE from ENTRADA WHERE codigo=" & grid.Rows(fila).Cells("codigo").Value)
                CargarGrid()
            Else
                lblNombre.Text = grid.Rows(fila).Cells("Nombre").Value
                ' The Precio cell already holds text formatted by CargarGrid, and FormatNumber
                ' rounds it again to DecimalPlaces.
                lblImporte.Text = FormatNumber(grid.Rows(fila).Cells("Precio").Value, GlobalState.DecimalPlaces)
                lblCod.Text = grid.Rows(fila).Cells("codigo").Value
                lblIva.Text = grid.Rows(fila).Cells("iva").Value
                ' Hiding cmdSalir while the selection panel is open leaves only that panel's
                ' buttons to finish the choice.
                frSeleccion.Visible = True
                cmdSalir.Visible = False
            End If


        End If

    End Sub


    ''' <summary>
    ''' frAlta is placed on top of frSeleccion, so the two panels share one spot and are switched
    ''' only by visibility.
    ''' </summary>
    Private Sub frmSelEntradas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frAlta.Location = frSeleccion.Location

        CargarGrid()
        PanelTeclado.BackColor = Panel1.BackColor
    End Sub

    ''' <summary>
    ''' Clears the grid and refills it from ENTRADA. The row whose code equals GlobalState.EntryCode
    ''' is highlighted, so a previous choice shows when the form reopens. iFila stays -1 only when
    ''' the query returns no rows, which triggers the message.
    ''' </summary>
    Sub CargarGrid()
        Dim sql As String
        Dim iFila As Integer
        sql = "Select codigo, nombre, precio, iva from ENTRADA"

        Dim Reader As DataTableReader
        Reader = GlobalState.NetConnection.ConsultaBD_DataTableReader(sql)

        iFila = -1

        grid.Rows.Clear()
        While Reader.Read
            grid.Rows.Add()
            ' Rows.Add appends, so the new row is the last one: after three reads Count is 3 and
            ' iFila is 2.
            iFila = grid.Rows.Count - 1
            grid.Rows(iFila).Cells("Nombre").Value = Reader("nombre")

            grid.Rows(iFila).Cells("Precio").Value = FormatNumber(Reader("precio"), GlobalState.DecimalPlaces)

            grid.Rows(iFila).Cells("codigo").Value = Reader("codigo")

            grid.Rows(iFila).Cells("iva").Value = Reader("iva")

            If GlobalState.EntryCode = Reader("codigo") Then

                marcarPrecioSeleccionado(iFila)
            End If

        End While

        Reader.Close()


        If iFila = -1 Then
            MsgBox(StringResources.Texto(8621), MsgBoxStyle.Information, StringResources.Texto(8851))
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Uses Button1's background colour as the highlight colour, so restyling that button also
    ''' changes the marker.
    ''' </summary>
    Public Sub marcarPrecioSeleccionado(ByVal fila As Integer)


        grid.Rows(fila).DefaultCellStyle.BackColor = Me.Button1.BackColor


    End Sub

    ''' <summary>
    ''' lblCod must be copied before GuardoEntrada runs, because GuardoEntrada reads it, and
    ''' DialogResult OK tells the caller that the GlobalState fields now hold the chosen entry.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        'Paso los valores al modulo para que los del punto de venta consigan la informacion
        GlobalState.TaxRate = lblIva.Text
        GlobalState.EntryCode = lblCod.Text
        GlobalState.EntryName = lblNombre.Text
        GlobalState.EntryPrice = lblImporte.Text
        GuardoEntrada()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'Sub para guardar la entrada seleccionada temporalmente
    Sub GuardoEntrada()
        Dim existe As Boolean = False
        Dim sql As String
        sql = StringResources.Texto(8924)
        Dim Reader As DataTableReader
        Reader = GlobalState.NetConnection.ConsultaBD_DataTableReader(sql)
        If Reader.Read Then
            existe = True
        End If
        Reader.Close()

        If existe Then
            'Hago update 
            GlobalState.NetConnection.Update_BD_Local("ACCIONES", StringResources.Texto(9101) & lblCod.Text & StringResources.Texto(3555), "", False, StringResources.Texto(9114), False, "", "", "", -1)
        Else
            'Si hay insertado alguna vez un producto, actualiza la cantidad, si no ha insertado ninguna vez, hace un insert
            GlobalState.NetConnection.GrabacionBD("INSERT INTO TEMPORAL_ENTRADA(CODIGO, CANTIDAD) VALUES(" & lblCod.Text & ",1)")
        End If
    End Sub

    ''' <summary>
    ''' Focusing txt_nombre fires its GotFocus handler, so the on-screen keyboard starts writing
    ''' into the name box.
    ''' </summary>
    Private Sub cmdnuevo_Click(sender As Object, e As EventArgs) Handles cmdnuevo.Click
        frSeleccion.Visible = False
        frAlta.Visible = True
        txt_nombre.Focus()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        frSeleccion.Visible = False
        frAlta.Visible = False
    End Sub

    ''' <summary>
    ''' ComprobarCampos returns True when a check failed, so True means stop. After a successful
    ''' save both panels close and the grid reloads to show the new row.
    ''' </summary>
    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click

        If Me.ComprobarCampos Then
            Exit Sub
        End If

        GuardarCambios()
        frSeleccion.Visible = False
        frAlta.Visible = False

        'Recargo grid con producto/s añadido/s
        CargarGrid()

    End Sub

    ''' <summary>
    ''' Builds the insert text from resource fragments, and the same resource text 3555 closes each
    ''' value. Apostrophes in the name are doubled. An empty price or tax becomes 0. valorcosto is
    ''' never filled, so every field that uses it gets an empty value. The code from
    ''' ObtenerCodigoProducto is written into two fields.
    ''' </summary>
    Sub GuardarCambios()

        Dim valorcosto As String = ""
        Dim sql As String

        Dim codigo As Long = ObtenerCodigoProducto()
        sql = StringResources.Texto(4345) & codigo & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9304) & Replace(txt_nombre.Text, "'", "''") & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9319) & valorcosto & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9346) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9359) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9392) & IIf(txt_precioventa.Text = "", 0, txt_precioventa.Text) & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9407) & IIf(txt_impuesto.Text = "", 0, txt_impuesto.Text) & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9416) & valorcosto & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9427)

        sql = sql & StringResources.Texto(9446) & -1 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(4577) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9467) & -1 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9484)

        sql = sql & StringResources.Texto(9529) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9558) & valorcosto & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9571) & codigo & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9598) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9611) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9636) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9655) & 0 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9672) & 2 & StringResources.Texto(3555)

        sql = sql & StringResources.Texto(9683)

        sql = sql & StringResources.Texto(9696) & 1 & StringResources.Texto(3555)

        GlobalState.NetConnection.Insert_BD_Local("ENTRADA", sql, "", False, "")

    End Sub

    ''' <summary>
    ''' Returns MAX(codigo) + 1, or 1 when the table is empty (MAX is NULL, so max becomes 0) or
    ''' when the maximum is not positive. For example, a maximum of 7 gives 8. The column is read by
    ''' the name "MAX(codigo)", so this relies on the provider naming the result column that way.
    ''' </summary>
    Public Function ObtenerCodigoProducto() As Long


        Dim resultado As Long = 1

        Dim Reader As DataTableReader
        Reader = GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT MAX(codigo) from ENTRADA")
        If Reader.Read Then

            Dim max As Long = IIf(IsDBNull(Reader("MAX(codigo)")), 0, Reader("MAX(codigo)"))

            If max > 0 Then
                resultado = IIf(IsDBNull(Reader("MAX(codigo)")), 1, Reader("MAX(codigo)") + 1)
            End If

        End If

        Reader.Close()

        Return resultado
    End Function

    ''' <summary>
    ''' Both emptiness checks run independently, so both messages can appear and focus ends on
    ''' txt_impuesto. The tax value is checked through FuncionesComunes.ComprobarImpuesto only when
    ''' AUTFACT is active and a consent row exists, and a failed check returns True at once.
    ''' </summary>
    Private Function ComprobarCampos() As Boolean

        Dim bcontinuar As Boolean = False

        If txt_nombre.Text.Length = 0 Then


            'En la siguiente lineas se crea una variable MsgBoxResult que toma los valores de el tipo de ventana que se va a utilizar
            Dim vResultBox As MsgBoxResult = MsgBox("Indique el valor del impuesto", MsgBoxStyle.Information, "Error de datos")

            bcontinuar = True
            txt_nombre.Focus()

        End If


        If txt_impuesto.Text.Length = 0 Then


            'En la siguiente lineas se crea una variable MsgBoxResult que toma los valores de el tipo de ventana que se va a utilizar
            Dim vResultBox As MsgBoxResult = MsgBox("Indique el valor del impuesto", MsgBoxStyle.Information, "Error de datos")

            bcontinuar = True
            txt_impuesto.Focus()
        End If

        If txt_impuesto.Text.Length > 0 Then
            ' TieneActivadoVeriFactu can write to the database, because it inserts the AUTFACT
            ' option when that option is missing.
            If Me.TieneActivadoVeriFactu Then

                If Me.ExisteConsentimientoVeriFactu Then
                    Dim _conex As New FacturacionElectronicaPV.ConexionNet(GlobalState.NetConnection._conexion)
                    Dim impuestoU As Boolean = FuncionesComunes.ComprobarImpuesto(_conex, txt_impuesto.Text, False)
                    If Not impuestoU Then


                        'En la siguiente lineas se crea una variable MsgBoxResult que toma los valores de el tipo de ventana que se va a utilizar
                        Dim vResultBox As MsgBoxResult = MsgBox("El impuesto " + txt_impuesto.Text + " no es correcto. Seleccione alguno de los siguientes: 4% superreducido, 10% reducido, 21% General, 0% Exento", MsgBoxStyle.Information, "Error de datos")
                        txt_impuesto.Focus()
                        Return True
                    End If

                End If

            End If

        End If


        Return bcontinuar
    End Function

    ''' <summary>
    ''' Returns True only when valor1 is exactly "ACTIVADA". When the row is missing, it inserts
    ''' AUTFACT as DESACTIVADA so later reads find the row and return False.
    ''' </summary>
    Function TieneActivadoVeriFactu() As Boolean
        Dim resultado As Boolean

        Dim Reader As DataTableReader
        Reader = GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT * FROM OPCIONES WHERE opcion='AUTFACT'")
        If Reader.Read Then

            If Reader("valor1") = "ACTIVADA" Then
                resultado = True
            Else
                resultado = False

            End If

        Else
            resultado = False

            'Hago que no de error en cliente_web
            GlobalState.NetConnection.GrabacionBD("insert into opciones (opcion, valor1) values ('AUTFACT', 'DESACTIVADA')")

        End If

        Reader.Close()

        Return resultado

    End Function

    ''' <summary>
    ''' Consent depends only on whether a VERIF_FACTU_CONSENT row exists; its values are not read.
    ''' </summary>
    Function ExisteConsentimientoVeriFactu() As Boolean
        Dim resultado As Boolean = False
        Dim Reader As DataTableReader
        Reader = GlobalState.NetConnection.ConsultaBD_DataTableReader("SELECT * FROM OPCIONES2 WHERE opcion='VERIF_FACTU_CONSENT'")
        If Reader.Read Then
            resultado = True
        End If
        Reader.Close()

        Return resultado

    End Function

    ''' <summary>
    ''' One handler serves all three text boxes: it records the focused box as the on-screen
    ''' keyboard target and paints it with the focus colour, which the LostFocus handler resets.
    ''' </summary>
    Private Sub txt_nombre_GotFocus(sender As Object, e As EventArgs) Handles txt_nombre.GotFocus, txt_precioventa.GotFocus, txt_impuesto.GotFocus
        campoTeclado = sender
        sender.BackColor = colores.ObtenerColor_Foco
    End Sub

    Private Sub txt_precioventa_LostFocus(sender As Object, e As EventArgs) Handles txt_nombre.LostFocus, txt_precioventa.LostFocus, txt_impuesto.LostFocus
        sender.BackColor = colores.ObtenercolorTextBox
    End Sub

    Private Sub txt_precioventa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_precioventa.KeyPress
        ' The character returned by the validator replaces the one typed, so the validator decides
        ' what, if anything, reaches the box.
        e.KeyChar = _Validar.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

    Private Sub txt_impuesto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_impuesto.KeyPress
        e.KeyChar = _Validar.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

    ''' <summary>
    ''' Every time rows are added, the height of every row is reset to 30, not only the new rows.
    ''' </summary>
    Private Sub grid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles grid.RowsAdded
        For Each fila As DataGridViewRow In grid.Rows

            fila.Height = 30

        Next
    End Sub

    ''' <summary>
    ''' Every key of the on-screen keyboard goes through EscribirTeclado, which reads the button's
    ''' Tag to decide what to write.
    ''' </summary>
    Private Sub Teclado_Click(sender As Object, e As EventArgs) Handles bt_8.Click, bt_9.Click, bt_6.Click, bt_5.Click, bt_4.Click, bt_1.Click, bt_2.Click, bt_3.Click, bt_7.Click, bt_0.Click, bt_ce.Click, Button8.Click, Button9.Click, Button11.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button10.Click, Button12.Click, Button32.Click, Button33.Click, Button31.Click, Button30.Click, Button29.Click, Button28.Click, Button27.Click, Button26.Click, Button25.Click, Button24.Click, Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button19.Click, Button18.Click, Button36.Click, Button35.Click, Button34.Click, Button7.Click, Button6.Click, Button5.Click, Button2.Click

        EscribirTeclado(sender)

    End Sub

    ''' <summary>
    ''' Stays Nothing until one of the three text boxes gains focus, and until then keyboard clicks
    ''' do nothing.
    ''' </summary>
    Dim campoTeclado As TextBox
    ' Los códigos de tecla de VB6 que usa el teclado en pantalla.
    Const vbKeyBack As Integer = Keys.Back, vbKeySpace As Integer = Keys.Space, vbKeyReturn As Integer = Keys.Return

    ''' <summary>
    ''' If the whole text is selected it is cleared first, and the caret is moved to the end, so
    ''' keys always append. For example, Tag "del" on "12" leaves "1", and Tag "5" on
    ''' txt_precioventa passes through textoNumerico before being added.
    ''' </summary>
    Public Sub EscribirTeclado(tecla As Object)
        Dim key As Char, Caracteres As Integer
        If Not campoTeclado Is Nothing Then
            'Si está seleccionado todo el texto lo borro

            If campoTeclado.SelectionLength = campoTeclado.Text.Length Then
                campoTeclado.Text = ""
            End If

            'Siempre se escribirá al final

            campoTeclado.SelectionStart = campoTeclado.Text.Length

            '****
            'Para las 10 teclas del 0 al 9 .. el 48 y el 57 son los extremos del teclado
            Dim Tecla2 As Button
            Tecla2 = CType(tecla, Button)
            ' Tags longer than one character name special keys: "del" maps to Back and "espacio"
            ' to Space.
            If Tecla2.Tag.Length > 1 Then

                If Tecla2.Tag = "del" Then

                    Caracteres = vbKeyBack
                Else

                    If Tecla2.Tag = "espacio" Then

                        Caracteres = vbKeySpace
                    End If
                End If

            Else
                key = CType(Tecla2.Tag, Char)


                ' Boxes whose names match no case get the key character unfiltered.
                Select Case campoTeclado.Name

                    'Si es tipo "%" o "Moneda"
                    Case StringResources.Texto(10748), "txt_impuesto", "txt_precioventa"
                        key = _Validar.textoNumerico(CType(Tecla2.Tag, Char), campoTeclado, GlobalState.DecimalPlaces)

                    Case StringResources.Texto(10767), StringResources.Texto(10798), StringResources.Texto(10829), StringResources.Texto(10860)
                        'No se permitten carácteres especiales
                        key = _Validar.textoSoloNumeros(CType(Tecla2.Tag, Char))

                End Select


                ' Converting to a key code lets the special keys and the characters share one
                ' write step below.
                Caracteres = Asc(key)
            End If

            'Controlo que el campo no este vacio, el error me lo da en campos de fecha.
            On Error Resume Next
            'reviso que el campo no sea de solo lectura
            If campoTeclado.ReadOnly = False Then
                ' Back on an empty box falls into the Else branch, where Back is excluded, so
                ' nothing changes.
                If Caracteres = vbKeyBack And Len(campoTeclado.Text) > 0 Then
                    'Borra el último carácter introducido 

                    campoTeclado.Text = campoTeclado.Text.Substring(0, Len(campoTeclado.Text) - 1)
                Else
                    ' Return never adds text, and any other code is appended as its character.
                    If Caracteres <> vbKeyBack And Caracteres <> vbKeyReturn Then
                        'Si se <<SuperFast>>, se dan más caracteres de la cuenta y produce error al ir introduciendo <chr 5>, controlo solo los números y la letra N + 48 será un 0

                        campoTeclado.Text &= Chr(Caracteres)
                    End If
                End If
            End If

            ' Restores normal error handling after the section where errors were skipped.
            On Error GoTo 0
            '****
        End If
    End Sub
End Class
