' Runs the ticket sales screen for entries. On load it reads configuration and print options,
' resets the screen and warns when TicketBai or VeriFactu data is incomplete. On first show it
' checks the licence and asks for the employee. A sale starts with a quantity typed on the
' on-screen keypad; cmdAceptar_Click prices it and loads the payment buttons, and
' OnPaymentMethodSelected decides when cmdTerminarVenta appears. The keypad writes into whichever
' of txtCant or txtEntregaCliente last got focus, tracked in _keypadTextBox, and a timer repaints
' the consumption and cloakroom counts as highlighted buttons.
Imports UtilidadesNet
Imports FacturacionElectronicaPV
Imports Avisos
Imports DisenoTicket
Imports ConteoCierreCaja
Imports Impresoras
Imports AppCore

Partial Public Class frmCajaEntradas

    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        GlobalState.LoadConfiguration(GlobalState.NetConnection, _companyAndYear)
        ' _limitChecker is used later by IsLicenseValid, which runs when the form is shown, after
        ' this load handler.
        _limitChecker = New Utilidades1Net(GlobalState.NetConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, _databaseName, Application.StartupPath)

        ' Resets both ticket counts to 1 and sets the four print option boxes from stored
        ' parameters; it prints nothing.
        ImprimirTicket()

        pantallaInicial()

        ' An entry code of -1 opens the price change screen before any sale can start.
        If GlobalState.EntryCode = -1 Then cmdCambiaPrecio_Click(cmdCambiaPrecio, Nothing)

        If GlobalState.TicketBaiEnabled = True Then
            ' Any one empty TicketBai field shows the warning and switches TicketBai off in
            ' GlobalState, so later code sees it as disabled.
            If FuncionesComunes.claveCertificadoTicketbai.Length = 0 Or FuncionesComunes.NombrecertificadoTicketbai.Length = 0 Or FuncionesComunes.dniTicketbai.Length = 0 Or FuncionesComunes.tlfTicketbai.Length = 0 Or FuncionesComunes.RazonTicketbai.Length = 0 Or FuncionesComunes.CiudadTicketbai.Length = 0 Or FuncionesComunes.ProvinciaTicketbai.Length = 0 Then
                Dim PuntoAviso As New Point(0, 0)
                Dim TamanioAviso As New Size(645, 384)
                Dim frm As New frmAvisoTicketbai(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, "", PuntoAviso, TamanioAviso)
                frm.ShowDialog()
                GlobalState.TicketBaiEnabled = False
            End If
        End If

        If GlobalState.VeriFactuEnabled = True Then
            ' VeriFactu needs only four fields, not the phone, city and province that TicketBai
            ' also requires; any empty one switches VeriFactu off the same way.
            If FuncionesComunes.claveCertificadoVeriFactu.Length = 0 Or FuncionesComunes.NombrecertificadoVeriFactu.Length = 0 Or FuncionesComunes.dniVeriFactu.Length = 0 Or FuncionesComunes.RazonVeriFactu.Length = 0 Then
                Dim PuntoAviso As New Point(0, 0)
                Dim TamanioAviso As New Size(645, 384)
                Dim frm As New frmAvisoVeriFactu(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, "", PuntoAviso, TamanioAviso)
                frm.ShowDialog()
                GlobalState.VeriFactuEnabled = False
            End If
        End If

    End Sub


    Public Sub ImprimirTicket()

        ' Each call starts again with one consumption and one cloakroom ticket per entry.
        _consumptionTickets = 1
        _cloakroomTickets = 1

        Dim Sql As String = "SELECT PARA01,PARA02,PARA03,PARA04 FROM PARAMETROS_APLICACION WHERE PARA00=" + _companyAndYear + ""
        Dim dr As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(Sql)
        ' Without a matching row the four checkboxes keep whatever state they already had.
        If dr.Read Then

            If dr("PARA01") = True Then
                'check No imprimir
                Check1.Checked = True
            Else
                Check1.Checked = False
            End If

            If dr("PARA02") = True Then
                'check2 imprimir confirmado
                Check2.Checked = True
            Else
                Check2.Checked = False
            End If

            If dr("PARA03") = True Then
                'check3 imprimir original y una copia
                Check3.Checked = True
            Else
                Check3.Checked = False
            End If

            If dr("PARA04") = True Then
                'check4 imprimir original y 2 copias
                Check4.Checked = True
            Else
                Check4.Checked = False

            End If
        End If
        dr.Close()

    End Sub

    Private Sub CheckLicenseAndSelectEmployee(sender As Object, e As EventArgs) Handles Me.Shown

        ' An invalid licence shows the expiry dialog, drops the cached instance so a later open
        ' builds a new form, and closes this one before any employee is asked for.
        If Not IsLicenseValid() Then
            Dim frm As New frmModCaducado(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, GlobalState.Resizer, _currentLanguage)
            frm.ShowDialog()
            _cachedInstance = Nothing
            Me.Close()
            Exit Sub
        End If

        Dim frm1 As New frmEmpleados
        Dim Result As DialogResult = frm1.ShowDialog()

        ' Only OK keeps the form open, and the first element of Valor is taken as the employee;
        ' cancelling the employee list closes the sale screen.
        If Result = DialogResult.OK Then
            Dim Empleado As GlobalState.PanelItem = DirectCast(frm1.Valor(0), GlobalState.PanelItem)
            SetEmployee(Empleado)
        Else
            Me.Close()
        End If
        frm1.Dispose()

    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim Lic As String = _limitChecker.ObtenerTipoLic()
        Dim Result As Boolean = True

        ' Lic is text compared with 3, so VB converts it to a number; type 3 counts as valid
        ' without a date check, and any other type is valid only if ComprobarFechas says so.
        If Lic <> 3 Then
            Result = _limitChecker.ComprobarFechas(Lic)
        End If
        Return Result

    End Function
    Private Sub SetEmployee(ByVal Empleado As GlobalState.PanelItem)

        If Empleado IsNot Nothing Then
            lbl_Empleado.Tag = Empleado
            ' The label shows Description plus the first letter of Category, or "A" when Category
            ' is empty; Description "Caja" with Category "Norte" reads "Caja N".
            Dim inicialApellido As String = CStr(If(Empleado.Category.Length > 0, Empleado.Category.Substring(0, 1), "A"))
            lbl_Empleado.Text = Empleado.Description & " " & inicialApellido
            ' Code must be numeric text, since CInt throws otherwise.
            _employeeCode = CInt(Empleado.Code)

        End If
    End Sub
    Private Sub LoadPaymentMethods()

        Dim i As Integer = 1
        ' The list is rebuilt on each call, so each priced sale gets new buttons with their own
        ' handlers.
        _paymentPanels = New List(Of Object)
        Dim ColorFooter As Color

        Dim ordenColores As Integer = 0

        ' Only three payment methods are offered, ordered by their character order column.
        Dim sqlFPago As String = "SELECT * FROM FORMAS_PAGO WHERE IDFORMA_PAGO IN (4,29,68) ORDER BY ORDEN_PAGO_CARACTER ASC"
        Dim drFP As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(sqlFPago)
        Dim ii As Integer = 0
        While drFP.Read
            Dim objDatos As New GlobalState.TaggedItem(drFP.Item("CAJA_ROI").ToString, drFP.Item("DESCRIPCION_CORTA").ToString, drFP.Item("DESCRIPCION_LARGA").ToString, drFP.Item("ABREV_COMPROBANTE").ToString, drFP.Item("DESCRIPCION_CORTA").ToString, False)

            ' A stored COLOR_PANEL is an integer colour whose alpha is forced to 255; without one,
            ' the colour comes from a four-entry palette by row position.
            If drFP.Item("COLOR_PANEL").ToString.Length > 0 Then
                ColorFooter = Color.FromArgb(255, Color.FromArgb(CInt(drFP.Item("COLOR_PANEL"))))
            Else
                ' ordenColores counts every row, including those with their own colour, so the
                ' fifth row gets 4 Mod 4 = 0, the same palette index as the first.
                ii = ordenColores Mod 4
                ColorFooter = GlobalState.GetPaletteColor(ii)
            End If

            ' Button names run fpago1-, fpago2- and so on, followed by the short description; a
            ' null long description is shown as empty text.
            objFPago = GlobalState.CreateButtonPanel(objDatos, "fpago" & i & "-" & objDatos.Description, CStr(IIf(IsDBNull(drFP.Item("DESCRIPCION_LARGA")), "", drFP.Item("DESCRIPCION_LARGA"))), _colorizer.ObtenerColor_MarcoBoton, _textColor, ColorFooter, "", False, 9, FontStyle.Regular, False, False)
            i += 1

            AddHandler objFPago.ClickBoton, AddressOf OnPaymentMethodSelected
            _paymentPanels.Add(objFPago)
            ordenColores = ordenColores + 1
        End While
        drFP.Close()

        PanelFormasPago.MostrarLista(_paymentPanels)

        ' With any method loaded, cash is preselected with tag 2, and the finish button appears
        ' only if the amount given covers the total.
        If _paymentPanels.Count > 0 Then
            lblNomFPago.Visible = True
            lblNomFPago.Text = "Efectivo"
            lblNomFPago.Tag = 2

            'Accedemos a la forma de pago actual
            If txtEntregaCliente.Text.Length > 0 Then
                If CDbl(txtEntregaCliente.Text) >= CDbl(txtTotal.Text) Then
                    cmdTerminarVenta.Visible = True
                Else
                    txtEntregaCliente.Focus()
                End If

            Else
                txtEntregaCliente.Focus()
            End If
            _paymentMethodName = lblNomFPago.Text
        End If

    End Sub
    ''' <summary>
    ''' objDatos.Valor carries the TaggedItem built in LoadPaymentMethods, whose Code holds the
    ''' CAJA_ROI column; a click with no value falls back to code 1 and an empty name.
    ''' </summary>
    Private Sub OnPaymentMethodSelected(ByVal sender As Object, ByVal objDatos As PanelTactil2017.ObjetoPanel)
        Dim ValorTag As String
        Dim objDato As GlobalState.TaggedItem
        If objDatos.Valor Is Nothing Then
            ValorTag = "1"
            lblNomFPago.Text = ""
        Else
            objDato = DirectCast(objDatos.Valor, GlobalState.TaggedItem)
            ValorTag = objDato.Code
            lblNomFPago.Text = objDato.Description
        End If
        lblNomFPago.Tag = ValorTag

        ' ValorTag is text compared with integers, so VB converts it and a non-numeric code
        ' throws. Code 1 changes nothing, code 2 sets the amount given to the exact total and
        ' shows the finish button, and any other code shows it only once the amount already covers
        ' the total.
        If ValorTag = 1 Then
            'Efectivo

        Else
            If ValorTag = 2 Then
                'Cargando Efectivo

                txtEntregaCliente.Text = txtTotal.Text

                cmdTerminarVenta.Visible = True
            Else
                'Efectivo
                If txtEntregaCliente.Text.Length > 0 Then
                    If CDbl(txtEntregaCliente.Text) >= CDbl(txtTotal.Text) Then
                        cmdTerminarVenta.Visible = True
                    Else
                        txtEntregaCliente.Focus()
                    End If

                Else
                    txtEntregaCliente.Focus()

                End If
                ' Focus returns to the amount box for every code other than 1 and 2, even when the
                ' finish button is already showing.
                txtEntregaCliente.Focus()

            End If
        End If
        ' _paymentMethodName follows the label, so it is empty when the click carried no method.
        _paymentMethodName = lblNomFPago.Text
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        ' An empty quantity shows a zero total and leaves the payment area as it was.
        If txtCant.Text = "" Then
            txtTotal.Text = "0.00"
            Exit Sub
        End If

        ' The total is EntryPrice times quantity, for example 4.5 × 3 with 2 decimals gives
        ' 13.50.
        txtTotal.Text = FormatNumber(GlobalState.EntryPrice * CDbl(txtCant.Text), GlobalState.DecimalPlaces, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        ' The amount given starts equal to the total, so the check in LoadPaymentMethods finds it
        ' covered and shows the finish button at once.
        txtEntregaCliente.Text = FormatNumber(GlobalState.EntryPrice * CDbl(txtCant.Text), GlobalState.DecimalPlaces, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        frmTotal.Visible = True
        LoadPaymentMethods()

        txtEntregaCliente.Focus()
    End Sub

    ''' <summary>
    ''' The screen for a new sale: the chosen entry, an empty quantity, and no total, amount or
    ''' payment method yet. The previous sale's panel stays as it is.
    ''' </summary>
    Public Sub pantallaInicial()
        Label1.Text = GlobalState.EntryName
        txtCant.Text = ""
        txtTotal.Text = "0"
        txtEntregaCliente.Text = ""
        lblNomFPago.Text = ""
        lblNomFPago.Tag = -1
        ' Showing an empty list removes the payment buttons left from the previous sale.
        PanelFormasPago.MostrarLista(New List(Of Object))
        frmTotal.Visible = False
        txtCant.Focus()
    End Sub

    Private Sub cmdCambiaPrecio_Click(sender As Object, e As EventArgs) Handles cmdCambiaPrecio.Click
        Dim frm As New frmSelEntradas
        ' Only OK rebuilds the screen from GlobalState; cancelling leaves the sale in progress
        ' untouched.
        If frm.ShowDialog() = DialogResult.OK Then pantallaInicial()
        frm.Dispose()
    End Sub

    Private Sub cmdImpresora_Click(sender As Object, e As EventArgs) Handles cmdImpresora.Click
        Dim frm As New frmImpresoras
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub cmdCierre_Click(sender As Object, e As EventArgs) Handles cmdCierre.Click
        Dim frm As New frmCierreCaja(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ' Consumption and cloakroom tickets that CerrarVenta prints per entry: 1, 2 or 3.
    Private Sub cmdCons_Click(sender As Object, e As EventArgs) Handles cmdCons1.Click, cmdCons2.Click, cmdCons3.Click
        _consumptionTickets = CInt(DirectCast(sender, Button).Text)
    End Sub

    Private Sub cmdRop_Click(sender As Object, e As EventArgs) Handles cmdRop1.Click, cmdRop2.Click, cmdRop3.Click
        _cloakroomTickets = CInt(DirectCast(sender, Button).Text)
    End Sub

    Private Sub tmrResalto_Tick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        ' Every tick repaints all six buttons, so the highlight follows any change to the counts,
        ' including the reset to 1; a consumption count of 2 highlights cmdCons2 alone.
        Dim consumos() As Button = {cmdCons1, cmdCons2, cmdCons3}
        Dim roperos() As Button = {cmdRop1, cmdRop2, cmdRop3}
        For i As Integer = 0 To 2
            consumos(i).BackColor = If(i + 1 = _consumptionTickets, color_resalto, color_boton)
            roperos(i).BackColor = If(i + 1 = _cloakroomTickets, color_resalto, color_boton)
        Next
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Clearing the cached instance makes the next open build a new form.
        _cachedInstance = Nothing
        Me.Close()
    End Sub

    Private Sub OnKeyButtonClick(sender As Object, e As EventArgs) Handles Button1.Click, ClearEntryButton.Click, KeypadButton0.Click, KeypadButton7.Click, KeypadButton3.Click, KeypadButton2.Click, KeypadButton1.Click, KeypadButton4.Click, KeypadButton8.Click, KeypadButton5.Click, KeypadButton9.Click, KeypadButton6.Click
        EscribirTeclado(sender)
    End Sub

    Sub EscribirTeclado(ByVal tecla As Object)
        Dim cp As New UtilidadesNet.ComprobacionesNet
        Dim Tecleo As Integer
        Dim Valor As Char

        ' Keys do nothing until one of the two text boxes has had focus.
        If _keypadTextBox IsNot Nothing Then
            ' After OnTextBoxEnter selects all the text, the first key replaces the value; the
            ' caret then moves to the end, so later keys add at the end.
            If _keypadTextBox.SelectionLength = _keypadTextBox.Text.Length Then
                _keypadTextBox.Text = ""
            End If
            _keypadTextBox.SelectionStart = _keypadTextBox.Text.Length


            Dim objTecla As Button = DirectCast(tecla, Button)
            ' Tags longer than one character are commands, and "CE" acts as Backspace.
            ' Single-character tags are filtered per box: the amount box through textoNumerico
            ' with the configured decimals, the quantity box through textoSoloNumeros.
            If objTecla.Tag.Length > 1 Then
                If CStr(objTecla.Tag) = "CE" Then
                    Tecleo = System.Windows.Forms.Keys.Back
                Else
                    If CStr(objTecla.Tag) = False Then
                        Tecleo = System.Windows.Forms.Keys.Space
                    End If
                End If
            Else
                Dim obj As Object = objTecla.Tag
                Valor = obj
                Select Case _keypadTextBox.Name
                    Case "txtEntregaCliente"
                        Valor = cp.textoNumerico(objTecla.Tag, _keypadTextBox, GlobalState.DecimalPlaces)
                    Case "txtCant"
                        Valor = cp.textoSoloNumeros(objTecla.Tag)
                End Select
                ' The filtered character becomes a character code so it can be handled like a key
                ' code below; Keys.Back is 8 and Keys.Enter is 13, the same values as those
                ' character codes.
                Tecleo = Asc(Valor)
            End If

            ' Errors are ignored only while editing the text here; errors in the conversions above
            ' still surface.
            On Error Resume Next
            If _keypadTextBox.ReadOnly = False Then
                ' Backspace on an empty box does nothing, Enter is never added, and any other code
                ' is appended as its character.
                If Tecleo = System.Windows.Forms.Keys.Back And Len(_keypadTextBox.Text) > 0 Then
                    _keypadTextBox.Text = _keypadTextBox.Text.Substring(0, Len(_keypadTextBox.Text) - 1)
                ElseIf Tecleo <> System.Windows.Forms.Keys.Back And Tecleo <> System.Windows.Forms.Keys.Enter Then
                    _keypadTextBox.Text = _keypadTextBox.Text & Chr(Tecleo)
                End If

            End If
            On Error GoTo 0
        End If
    End Sub
    Private Sub OnTextBoxEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntregaCliente.GotFocus, txtCant.GotFocus

        ' Records the box the keypad writes into, highlights it and selects its text so the next
        ' key replaces the value.
        Me._keypadTextBox = CType(sender, TextBox)
        _keypadTextBox.BackColor = _colorizer.ObtenerColor_Foco()
        _keypadTextBox.SelectAll()

    End Sub
    Private Sub txtEntregaCliente_LostFocus(sender As Object, e As EventArgs) Handles txtEntregaCliente.LostFocus
        ' Only the amount box gets its normal colour back here when it loses focus.
        sender.BackColor = _colorizer.ObtenercolorTextBox()
    End Sub

End Class
