' Takes payment for an entry sale at the till and closes it. Typing the amount handed over
' recomputes the change and shows or hides the finish button. Finishing (click or Enter) first
' checks an item limit, then CerrarVenta takes the next invoice number, writes the sale line and
' header, and registers an electronic invoice when TicketBai or VeriFactu is on. It then prints
' the tickets chosen by Check1 to Check3 and opens the cash drawer for Check4. The methods share
' GlobalState and the form's text boxes, so txtTotal and txtCant must hold valid numbers before a
' sale is closed.
Imports UtilidadesNet
Imports FacturacionElectronicaPV
Imports DisenoTicket
Imports Avisos
Imports AppCore

Partial Public Class frmCajaEntradas

    Private Sub EntregaChanged(sender As Object, e As EventArgs) Handles txtEntregaCliente.TextChanged

        ' Both boxes must hold text before any change is worked out. If either is empty, the
        ' change shows as zero and the finish button is hidden.
        If txtEntregaCliente.Text.Length > 0 And txtTotal.Text.Length > 0 Then
            CalcularDevolucion()
        Else
            Me.txtDevolucion.Text = FormatNumber(0, GlobalState.DecimalPlaces)
            Me.cmdTerminarVenta.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the change owed and decides whether the sale may be finished. TerminarVenta reads the
    ''' finish button's visibility to gate closing, so this method is what allows a sale to close.
    ''' </summary>
    Private Sub CalcularDevolucion()
        Dim entrega As Double = 0
        ' The text converts implicitly to Double, so a non-numeric total throws here rather than
        ' being treated as zero.
        Dim total As Double = txtTotal.Text
        If txtEntregaCliente.Text.Length > 0 Then entrega = txtEntregaCliente.Text
        ' Example: a total of 12.50 and 20 handed over gives 7.50, formatted to
        ' GlobalState.DecimalPlaces. Paying the exact amount gives zero change and still counts as
        ' paid.
        If entrega >= total Then
            Me.txtDevolucion.Text = FormatNumber(entrega - total, GlobalState.DecimalPlaces)
            ' When the payment label's Tag is -1, the change is shown but the finish button is
            ' left as it was.
            If Me.lblNomFPago.Tag = -1 Then
            Else
                Me.cmdTerminarVenta.Visible = True
            End If
        Else
            Me.txtDevolucion.Text = FormatNumber(0, GlobalState.DecimalPlaces)
            Me.cmdTerminarVenta.Visible = False
        End If
    End Sub

    Private Sub EntregaKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEntregaCliente.KeyPress
        Dim unaComp As New ComprobacionesNet
        ' The typed key is replaced by whatever textoNumerico returns for this box and the
        ' configured decimal places.
        e.KeyChar = unaComp.textoNumerico(e.KeyChar, sender, GlobalState.DecimalPlaces)
        If e.KeyChar = ControlChars.Cr Then
            ' Enter tries to finish the sale. TerminarVenta does nothing unless the finish button
            ' is visible, so Enter closes the sale only once enough has been handed over.
            TerminarVenta(Me.cmdTerminarVenta, Nothing)
        End If
    End Sub

    Private Sub CantKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCant.KeyPress
        Dim unaComp As New ComprobacionesNet
        e.KeyChar = unaComp.textoSoloNumeros(e.KeyChar)
        If e.KeyChar = ControlChars.Cr Then
            ' Enter in the quantity box acts as a click on the accept button.
            Me.cmdAceptar_Click(Me.cmdAceptar, Nothing)
        End If

    End Sub


    Private Sub TerminarVenta(sender As Object, e As EventArgs) Handles cmdTerminarVenta.Click
        ' The sale goes ahead only when ComprobarLimiteItems returns False. Otherwise the limit
        ' notice is shown as a modal dialog and nothing is written.
        If Not _limitChecker.ComprobarLimiteItems(StringResources.Mensaje(3485), Date.Now) Then
            If cmdTerminarVenta.Visible Then
                CerrarVenta()
                ' The total, amount handed over and change are copied after CerrarVenta and before
                ' pantallaInicial runs. The previous-sale panel therefore shows the figures of the
                ' sale just closed.
                txtTotalAnterior.Text = txtTotal.Text
                txtEntregaAnterior.Text = txtEntregaCliente.Text
                txtDevolucionAnterior.Text = txtDevolucion.Text
                frAnterior.Visible = True
                pantallaInicial()
            End If
        Else
            Dim frm As New frmAvisoLimite(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, GlobalState.Resizer, _currentLanguage, StringResources.Mensaje(3485))
            frm.ShowDialog()
        End If
    End Sub

    Public Sub CerrarVenta()
        ' The invoice number is taken once and shared by the line, the header and the electronic
        ' invoice. The line is written before the header.
        Dim NumFacReal As Long = ObtenerNumFacReal()
        GrabarDetalle_Factura(NumFacReal)
        GrabarCabecera_Factura(NumFacReal)

        Dim correcto As Boolean = False
        Dim numFacturaElectronica As Long = 0
        ' When either electronic system is on, the invoice is stored with its own consecutive
        ' number, and correcto starts as True.
        If GlobalState.TicketBaiEnabled Or GlobalState.VeriFactuEnabled Then
            Dim conE As New FacturacionElectronicaPV.ConexionNet(GlobalState.OleConnection)
            correcto = True
            numFacturaElectronica = FuncionesModificacionFacturas.ObtenerNumFacConsecutivo(conE)
            FuncionesComunes.GuardarFacturaElectronica(conE, False, numFacturaElectronica, NumFacReal)
        End If

        If GlobalState.TicketBaiEnabled Then
            ' If the system is flagged as pending or there is no internet, the invoice is marked
            ' pending. correcto then becomes False, so no sending is tried below.
            If GlobalState.TicketBaiPending Or (Not FuncionesComunes.TieneConexionAInternet()) Then
                Dim conE As New FacturacionElectronicaPV.ConexionNet(GlobalState.NetConnection._conexion)
                FuncionesComunes.PonerEstadoPendiente(conE)
                correcto = False
            End If
        End If

        If GlobalState.VeriFactuEnabled Then
            If GlobalState.VeriFactuPending Or (Not FuncionesComunes.TieneConexionAInternet()) Then
                Dim conE As New FacturacionElectronicaPV.ConexionNet(GlobalState.NetConnection._conexion)
                FuncionesComunes.PonerEstadoPendienteVeriFactu(conE)
                correcto = False
            End If
        End If

        Dim impresora As New Imprimir(GlobalState.NetConnection, _companyAndYear, GlobalState.DecimalPlaces, -1, 1, False)
        Dim cont As Integer
        If Check1.Checked Then
            Dim cantidad As Integer = Val(txtCant.Text)
            ' Each copy of the sale prints _consumptionTickets entry tickets. Val returns 0 for an
            ' empty or non-numeric quantity, so nothing prints in that case.
            For cont = 1 To cantidad
                For con As Integer = 1 To _consumptionTickets
                    impresora.ImpresionEntrada(GlobalState.LastSequence, GlobalState.CurrentSaleNumber, GlobalState.EntryName)
                Next
            Next

        End If
        If Check2.Checked Then
            Dim cantidad As Integer = Val(txtCant.Text)
            For cont = 1 To cantidad
                ' The same pattern applies to cloakroom tickets, using _cloakroomTickets copies
                ' per unit sold.
                For con As Integer = 1 To _cloakroomTickets
                    impresora.ImpresionRopero(GlobalState.LastSequence, GlobalState.CurrentSaleNumber, GlobalState.EntryName)
                Next
            Next
        End If

        If Check3.Checked Or GlobalState.TicketBaiEnabled Or GlobalState.VeriFactuEnabled Then
            ' TicketBai is tried first when both systems are on. If it is not sendable, control
            ' falls through to the VeriFactu test and then to plain ticket printing.
            If GlobalState.TicketBaiEnabled And correcto Then
                Dim conE As New FacturacionElectronicaPV.ConexionNet(GlobalState.OleConnection)
                Dim devoluc As String = txtDevolucion.Text
                ' Any error while sending is skipped until On Error GoTo 0, so a failed send does
                ' not stop the rest of the sale close.
                On Error Resume Next
                ' Sending needs four things: the system is not pending, internet is up, and both
                ' the certificate key and the certificate name are non-empty. Otherwise the
                ' invoice is only marked pending. Check3.Checked is passed on to the sender.
                If (Not GlobalState.TicketBaiPending) And FuncionesComunes.TieneConexionAInternet() And FuncionesComunes.claveCertificadoTicketbai.Length > 0 And FuncionesComunes.NombrecertificadoTicketbai.Length > 0 Then
                    frEnviandoTicketBai.Visible = True
                    Me.Label21.Refresh()
                    Me.ProgressBar1.PerformStep()
                    Dim PModelos As New EnviarFacturaPV_R(conE, GlobalState.CurrentSaleNumber, GlobalState.LastSequence, NumFacReal, txtEntregaCliente.Text, devoluc, GlobalState.ReceiptHeader, GlobalState.ReceiptPrinter, GlobalState.DecimalPlaces, _companyAndYear, False, 1, Me.Check3.Checked)
                    PModelos.Enviar()
                    Me.ProgressBar1.PerformStep()
                    frEnviandoTicketBai.Visible = False
                Else
                    FuncionesComunes.PonerEstadoPendiente(conE)
                End If
                On Error GoTo 0
            Else
                If GlobalState.VeriFactuEnabled And correcto Then
                    Dim conE As New FacturacionElectronicaPV.ConexionNet(GlobalState.OleConnection)
                    Dim devoluc As String = txtDevolucion.Text
                    On Error Resume Next
                    Me.Label21.Text = StringResources.Mensaje(3518)
                    ' This mirrors the TicketBai branch with the VeriFactu flags, certificate and
                    ' sender.
                    If (Not GlobalState.VeriFactuPending) And FuncionesComunes.TieneConexionAInternet() And FuncionesComunes.claveCertificadoVeriFactu.Length > 0 And FuncionesComunes.NombrecertificadoVeriFactu.Length > 0 Then
                        frEnviandoTicketBai.Visible = True
                        Me.Label21.Refresh()
                        Me.ProgressBar1.PerformStep()
                        Dim PModelos As New EnviarFacturaVF_R(conE, GlobalState.CurrentSaleNumber, GlobalState.LastSequence, NumFacReal, txtEntregaCliente.Text, devoluc, GlobalState.ReceiptHeader, GlobalState.ReceiptPrinter, GlobalState.DecimalPlaces, _companyAndYear, False, 1, Me.Check3.Checked)
                        PModelos.Enviar()
                        Me.ProgressBar1.PerformStep()
                        frEnviandoTicketBai.Visible = False
                    Else
                        FuncionesComunes.PonerEstadoPendienteVeriFactu(conE)
                    End If
                    On Error GoTo 0

                Else
                    ' When no electronic invoice was sent, the plain receipt is printed only if
                    ' Check3 is ticked.
                    If Me.Check3.Checked Then
                        impresora.ImprimirTicket(GlobalState.CurrentSaleNumber, GlobalState.LastSequence, NumFacReal, txtEntregaCliente.Text, txtDevolucion.Text, GlobalState.ReceiptHeader, GlobalState.ReceiptPrinter, False, False, False)
                    End If
                End If
            End If
        End If

        If Check4.Checked Then
            On Error Resume Next
            Dim COMPortName1 As String = ""
            Dim COMPortName2 As String = ""
            Dim COMPortName3 As String = ""
            Dim COMPortName4 As String = ""
            Dim pin As String = ""
            ' The receipt note is split by the Mensaje(3555) separator. Parts 0 to 3 become the
            ' four port names and part 4 becomes the pin. A port is filled only when UBound
            ' exceeds its index. With two pieces, UBound is 1, so only the first two ports are
            ' set. A note without the separator leaves every port and the pin empty.
            If UBound(Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))) > 0 Then
                COMPortName1 = Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))(0)
            End If
            If UBound(Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))) > 1 Then
                COMPortName2 = Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))(1)
            End If
            If UBound(Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))) > 2 Then
                COMPortName3 = Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))(2)
            End If
            If UBound(Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))) > 3 Then
                COMPortName4 = Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))(3)
            End If
            If Not UBound(Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))) < 4 Then
                pin = Split(GlobalState.ReceiptNote, StringResources.Mensaje(3555))(4)
            End If

            Dim cajon As New CajonMonedas
            cajon.Abrir(GlobalState.CurrentSaleNumber, GlobalState.ReceiptPrinter, COMPortName1, COMPortName2, COMPortName3, COMPortName4, pin)
            On Error GoTo 0


        End If


    End Sub

    ''' <summary>
    ''' Reads the current counter and stores counter + 1, so the next call gets the following
    ''' number. Example: a stored 57 returns 57 and writes 58. If the query returns no row, the
    ''' result is 1 and nothing is written.
    ''' </summary>
    Public Function ObtenerNumFacReal() As Long
        Dim numVenta As Long = 1
        Dim txt As String = StringResources.Mensaje(3558)
        Dim campo As String = StringResources.Mensaje(3641)
        Dim rs As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(txt)
        If rs.Read Then
            numVenta = rs(campo)
            ' Addition binds tighter than &, so numVenta + 1 is computed before it is joined into
            ' the text.
            GlobalState.NetConnection.Update_BD_Local(StringResources.Mensaje(3672), campo & StringResources.Mensaje(3699) & numVenta + 1 & StringResources.Mensaje(3555), "", False, "", False, "", "", "", -1L)
        End If
        rs.Close()
        Return numVenta
    End Function

    ''' <summary>
    ''' Saves the sale's line in L_VENTA under the invoice number: the chosen entry (code, name and
    ''' price held in GlobalState), the quantity, the total and the employee.
    ''' </summary>
    Public Sub GrabarDetalle_Factura(ByVal NumFacReal As Long)
        Dim cmd As New OleDb.OleDbCommand("INSERT INTO L_VENTA (Num_Factura_Lanzadera, linea, codigo, articulo, Cantidad, pvp, importe, codEmp) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", GlobalState.OleConnection)
        ' OleDb parameters are positional, so the order of this array must match the column list
        ' above. The line number is always 1. CDbl throws if txtTotal is not numeric.
        For Each valor As Object In New Object() {NumFacReal, 1, GlobalState.EntryCode, GlobalState.EntryName, Val(txtCant.Text), GlobalState.EntryPrice, CDbl(txtTotal.Text), _employeeCode}
            cmd.Parameters.AddWithValue("?", valor)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Builds the invoice header as a run of field/value pieces, each ended by the Mensaje(3555)
    ''' separator, and passes the whole text to Insert_BD_Local. Two different dates are stored: the
    ''' current date, and the business day from AsignarDiaVenta.
    ''' </summary>
    Public Sub GrabarCabecera_Factura(ByVal NumFacReal As Long)
        Dim f As Date = AsignarDiaVenta()
        Dim iva As Double = GlobalState.TaxRate

        Dim BaseImp As Double
        Dim total As Double
        Dim txt As String = ""

        txt = txt & StringResources.Mensaje(3702) & NumFacReal & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3717) & Date.Now.ToShortDateString & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3730) & 0 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3747) & -1 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3758) & 0 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3781) & lbl_Empleado.Text & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3800) & 101 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3823) & txtTotal.Text & StringResources.Mensaje(3555)
        total = txtTotal.Text
        txt = txt & StringResources.Mensaje(3836) & Date.Now.ToShortTimeString & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3847) & _employeeCode & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3880) & lblNomFPago.Tag & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3891) & Date.Now.ToShortTimeString & StringResources.Mensaje(3555)
        ' Example: a total of 121 at a rate of 21 gives 121 / 1.21 = 100, so BaseImp is 21. It is
        ' written with two decimals whatever DecimalPlaces is.
        BaseImp = total - total / (1 + iva / 100)
        txt = txt & StringResources.Mensaje(3916) & FormatNumber(BaseImp, 2) & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3935) & 0 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3952) & 0 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3971) & 0 & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(3988) & GlobalState.UsesVat & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(4023) & f.ToShortDateString & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(4046) & GlobalState.ActiveSeries & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(4065) & False & StringResources.Mensaje(3555)
        txt = txt & StringResources.Mensaje(4080) & -1 & StringResources.Mensaje(3555)
        GlobalState.NetConnection.Insert_BD_Local(StringResources.Mensaje(4103), txt, "", False, "")
    End Sub

    ''' <summary>
    ''' Works out the business day a sale belongs to from two stored hours. Only their Hour part is
    ''' used, with defaults of 4 and 3 when the row or the values are missing.
    ''' </summary>
    Public Function AsignarDiaVenta() As Date
        Dim sql As String
        Dim hora As Integer = 4
        Dim hora1 As Integer = 3
        Dim f As New Date
        Dim hora_actual As Integer
        f = Date.Now
        hora_actual = Date.Now.Hour
        ' Single quotes in the key are doubled so that the key can sit inside a SQL string
        ' literal.
        sql = StringResources.Mensaje(4136) & Replace(_companyAndYear, "'", "''") & StringResources.Mensaje(3010)
        Dim rs As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(sql)
        If rs.Read Then
            If Not IsDBNull(rs(StringResources.Mensaje(4274))) Then
                hora = CDate(rs(StringResources.Mensaje(4274))).Hour
            End If
            If Not IsDBNull(rs(StringResources.Mensaje(4299))) Then
                hora1 = CDate(rs(StringResources.Mensaje(4299))).Hour
            End If
        End If
        rs.Close()
        ' The date moves back one day only when the first hour is later than the second and the
        ' current hour is earlier than the second. Example: with the defaults 4 and 3, a sale at
        ' 02:30 has hour 2 < 3, so it counts for the previous day. The time of day is kept.
        If hora > hora1 Then
            If hora_actual < hora1 Then f = f.AddDays(-1)
        End If
        Return f
    End Function

End Class
