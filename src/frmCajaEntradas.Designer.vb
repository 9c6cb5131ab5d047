Partial Class frmCajaEntradas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCajaEntradas))
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Lb_empleados = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fr_separacionH1 = New System.Windows.Forms.Panel()
        Me.frAnterior = New System.Windows.Forms.Panel()
        Me.txtTotalAnterior = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDevolucionAnterior = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEntregaAnterior = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNomFPago = New System.Windows.Forms.Label()
        Me.lbl_Empleado = New System.Windows.Forms.Label()
        Me.cmdCambiaPrecio = New System.Windows.Forms.Button()
        Me.cmdImpresora = New System.Windows.Forms.Button()
        Me.cmdCierre = New System.Windows.Forms.Button()
        Me.cmdRop3 = New System.Windows.Forms.Button()
        Me.cmdRop2 = New System.Windows.Forms.Button()
        Me.cmdRop1 = New System.Windows.Forms.Button()
        Me.cmdCons3 = New System.Windows.Forms.Button()
        Me.cmdCons2 = New System.Windows.Forms.Button()
        Me.cmdCons1 = New System.Windows.Forms.Button()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.PanelFormasPago = New PanelTactil2017.PanelTactil()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ClearEntryButton = New System.Windows.Forms.Button()
        Me.frmTotal = New System.Windows.Forms.Panel()
        Me.cmdTerminarVenta = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtDevolucion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEntregaCliente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.KeypadButton0 = New System.Windows.Forms.Button()
        Me.KeypadButton7 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtCant = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.KeypadButton3 = New System.Windows.Forms.Button()
        Me.KeypadButton2 = New System.Windows.Forms.Button()
        Me.KeypadButton1 = New System.Windows.Forms.Button()
        Me.KeypadButton4 = New System.Windows.Forms.Button()
        Me.KeypadButton8 = New System.Windows.Forms.Button()
        Me.KeypadButton5 = New System.Windows.Forms.Button()
        Me.KeypadButton9 = New System.Windows.Forms.Button()
        Me.KeypadButton6 = New System.Windows.Forms.Button()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.tmrResalto = New System.Windows.Forms.Timer(Me._components)
        Me.frEnviandoTicketBai = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.frAnterior.SuspendLayout()
        Me.frmTotal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.frEnviandoTicketBai.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSalir
        '
        Me.cmdSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.ForeColor = System.Drawing.Color.Black
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.Location = New System.Drawing.Point(761, 666)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(221, 60)
        Me.cmdSalir.TabIndex = 237
        Me.cmdSalir.Text = "Terminar"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Lb_empleados
        '
        Me.Lb_empleados.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_empleados.Location = New System.Drawing.Point(319, 9)
        Me.Lb_empleados.Name = "Lb_empleados"
        Me.Lb_empleados.Size = New System.Drawing.Size(370, 32)
        Me.Lb_empleados.TabIndex = 1
        Me.Lb_empleados.Text = "Expendedora Nº"
        Me.Lb_empleados.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.frEnviandoTicketBai)
        Me.Panel1.Controls.Add(Me.fr_separacionH1)
        Me.Panel1.Controls.Add(Me.frAnterior)
        Me.Panel1.Controls.Add(Me.lblNomFPago)
        Me.Panel1.Controls.Add(Me.lbl_Empleado)
        Me.Panel1.Controls.Add(Me.cmdCambiaPrecio)
        Me.Panel1.Controls.Add(Me.cmdImpresora)
        Me.Panel1.Controls.Add(Me.cmdCierre)
        Me.Panel1.Controls.Add(Me.cmdRop3)
        Me.Panel1.Controls.Add(Me.cmdRop2)
        Me.Panel1.Controls.Add(Me.cmdRop1)
        Me.Panel1.Controls.Add(Me.cmdCons3)
        Me.Panel1.Controls.Add(Me.cmdCons2)
        Me.Panel1.Controls.Add(Me.cmdCons1)
        Me.Panel1.Controls.Add(Me.Check2)
        Me.Panel1.Controls.Add(Me.Check1)
        Me.Panel1.Controls.Add(Me.Check3)
        Me.Panel1.Controls.Add(Me.Check4)
        Me.Panel1.Controls.Add(Me.PanelFormasPago)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.ClearEntryButton)
        Me.Panel1.Controls.Add(Me.frmTotal)
        Me.Panel1.Controls.Add(Me.KeypadButton0)
        Me.Panel1.Controls.Add(Me.KeypadButton7)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.KeypadButton3)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Controls.Add(Me.KeypadButton2)
        Me.Panel1.Controls.Add(Me.KeypadButton1)
        Me.Panel1.Controls.Add(Me.Lb_empleados)
        Me.Panel1.Controls.Add(Me.KeypadButton4)
        Me.Panel1.Controls.Add(Me.KeypadButton8)
        Me.Panel1.Controls.Add(Me.KeypadButton5)
        Me.Panel1.Controls.Add(Me.KeypadButton9)
        Me.Panel1.Controls.Add(Me.KeypadButton6)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 768)
        Me.Panel1.TabIndex = 1
        '
        'fr_separacionH1
        '
        Me.fr_separacionH1.BackColor = System.Drawing.Color.Red
        Me.fr_separacionH1.Location = New System.Drawing.Point(3, 52)
        Me.fr_separacionH1.Name = "fr_separacionH1"
        Me.fr_separacionH1.Size = New System.Drawing.Size(1008, 1)
        Me.fr_separacionH1.TabIndex = 366
        '
        'frAnterior
        '
        Me.frAnterior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frAnterior.Controls.Add(Me.txtTotalAnterior)
        Me.frAnterior.Controls.Add(Me.Label5)
        Me.frAnterior.Controls.Add(Me.txtDevolucionAnterior)
        Me.frAnterior.Controls.Add(Me.Label6)
        Me.frAnterior.Controls.Add(Me.txtEntregaAnterior)
        Me.frAnterior.Controls.Add(Me.Label7)
        Me.frAnterior.Controls.Add(Me.Label4)
        Me.frAnterior.Location = New System.Drawing.Point(44, 189)
        Me.frAnterior.Name = "frAnterior"
        Me.frAnterior.Size = New System.Drawing.Size(300, 357)
        Me.frAnterior.TabIndex = 311
        Me.frAnterior.Visible = False
        '
        'txtTotalAnterior
        '
        Me.txtTotalAnterior.BackColor = System.Drawing.Color.White
        Me.txtTotalAnterior.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalAnterior.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAnterior.Location = New System.Drawing.Point(13, 120)
        Me.txtTotalAnterior.MaxLength = 50
        Me.txtTotalAnterior.Name = "txtTotalAnterior"
        Me.txtTotalAnterior.ReadOnly = True
        Me.txtTotalAnterior.Size = New System.Drawing.Size(267, 33)
        Me.txtTotalAnterior.TabIndex = 88
        Me.txtTotalAnterior.Text = "0"
        Me.txtTotalAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(9, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(271, 23)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Total"
        '
        'txtDevolucionAnterior
        '
        Me.txtDevolucionAnterior.BackColor = System.Drawing.Color.White
        Me.txtDevolucionAnterior.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDevolucionAnterior.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevolucionAnterior.Location = New System.Drawing.Point(13, 290)
        Me.txtDevolucionAnterior.MaxLength = 50
        Me.txtDevolucionAnterior.Name = "txtDevolucionAnterior"
        Me.txtDevolucionAnterior.ReadOnly = True
        Me.txtDevolucionAnterior.Size = New System.Drawing.Size(267, 33)
        Me.txtDevolucionAnterior.TabIndex = 91
        Me.txtDevolucionAnterior.Text = "0"
        Me.txtDevolucionAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(9, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(271, 29)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Su Entrega"
        '
        'txtEntregaAnterior
        '
        Me.txtEntregaAnterior.BackColor = System.Drawing.Color.White
        Me.txtEntregaAnterior.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEntregaAnterior.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntregaAnterior.Location = New System.Drawing.Point(13, 209)
        Me.txtEntregaAnterior.MaxLength = 50
        Me.txtEntregaAnterior.Name = "txtEntregaAnterior"
        Me.txtEntregaAnterior.ReadOnly = True
        Me.txtEntregaAnterior.Size = New System.Drawing.Size(267, 33)
        Me.txtEntregaAnterior.TabIndex = 86
        Me.txtEntregaAnterior.Text = "0"
        Me.txtEntregaAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(9, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 23)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Devolución"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(294, 80)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Anterior Venta"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNomFPago
        '
        Me.lblNomFPago.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFPago.Location = New System.Drawing.Point(394, 635)
        Me.lblNomFPago.Name = "lblNomFPago"
        Me.lblNomFPago.Size = New System.Drawing.Size(553, 29)
        Me.lblNomFPago.TabIndex = 310
        Me.lblNomFPago.Text = "Fecha Pago"
        Me.lblNomFPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Empleado
        '
        Me.lbl_Empleado.AutoSize = True
        Me.lbl_Empleado.Location = New System.Drawing.Point(798, 27)
        Me.lbl_Empleado.Name = "lbl_Empleado"
        Me.lbl_Empleado.Size = New System.Drawing.Size(71, 13)
        Me.lbl_Empleado.TabIndex = 309
        Me.lbl_Empleado.Text = "lbl_Empleado"
        Me.lbl_Empleado.Visible = False
        '
        'cmdCambiaPrecio
        '
        Me.cmdCambiaPrecio.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdCambiaPrecio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCambiaPrecio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdCambiaPrecio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCambiaPrecio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambiaPrecio.ForeColor = System.Drawing.Color.Black
        Me.cmdCambiaPrecio.Image = CType(resources.GetObject("cmdCambiaPrecio.Image"), System.Drawing.Image)
        Me.cmdCambiaPrecio.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCambiaPrecio.Location = New System.Drawing.Point(46, 666)
        Me.cmdCambiaPrecio.Name = "cmdCambiaPrecio"
        Me.cmdCambiaPrecio.Size = New System.Drawing.Size(100, 60)
        Me.cmdCambiaPrecio.TabIndex = 308
        Me.cmdCambiaPrecio.Text = "Cambio_Precio"
        Me.cmdCambiaPrecio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCambiaPrecio.UseVisualStyleBackColor = False
        '
        'cmdImpresora
        '
        Me.cmdImpresora.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdImpresora.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdImpresora.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdImpresora.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImpresora.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImpresora.ForeColor = System.Drawing.Color.Black
        Me.cmdImpresora.Image = CType(resources.GetObject("cmdImpresora.Image"), System.Drawing.Image)
        Me.cmdImpresora.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdImpresora.Location = New System.Drawing.Point(246, 666)
        Me.cmdImpresora.Name = "cmdImpresora"
        Me.cmdImpresora.Size = New System.Drawing.Size(100, 60)
        Me.cmdImpresora.TabIndex = 307
        Me.cmdImpresora.Text = "Impresoras"
        Me.cmdImpresora.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdImpresora.UseVisualStyleBackColor = False
        '
        'cmdCierre
        '
        Me.cmdCierre.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdCierre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCierre.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmdCierre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCierre.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCierre.ForeColor = System.Drawing.Color.Black
        Me.cmdCierre.Image = CType(resources.GetObject("cmdCierre.Image"), System.Drawing.Image)
        Me.cmdCierre.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCierre.Location = New System.Drawing.Point(146, 666)
        Me.cmdCierre.Name = "cmdCierre"
        Me.cmdCierre.Size = New System.Drawing.Size(100, 60)
        Me.cmdCierre.TabIndex = 306
        Me.cmdCierre.Text = "Cierre_caja"
        Me.cmdCierre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCierre.UseVisualStyleBackColor = False
        '
        'cmdRop3
        '
        Me.cmdRop3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRop3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRop3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRop3.Location = New System.Drawing.Point(302, 604)
        Me.cmdRop3.Name = "cmdRop3"
        Me.cmdRop3.Size = New System.Drawing.Size(30, 30)
        Me.cmdRop3.TabIndex = 305
        Me.cmdRop3.Tag = ""
        Me.cmdRop3.Text = "3"
        Me.cmdRop3.UseVisualStyleBackColor = False
        '
        'cmdRop2
        '
        Me.cmdRop2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRop2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRop2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRop2.Location = New System.Drawing.Point(272, 604)
        Me.cmdRop2.Name = "cmdRop2"
        Me.cmdRop2.Size = New System.Drawing.Size(30, 30)
        Me.cmdRop2.TabIndex = 304
        Me.cmdRop2.Tag = ""
        Me.cmdRop2.Text = "2"
        Me.cmdRop2.UseVisualStyleBackColor = False
        '
        'cmdRop1
        '
        Me.cmdRop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRop1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRop1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRop1.Location = New System.Drawing.Point(242, 604)
        Me.cmdRop1.Name = "cmdRop1"
        Me.cmdRop1.Size = New System.Drawing.Size(30, 30)
        Me.cmdRop1.TabIndex = 303
        Me.cmdRop1.Tag = ""
        Me.cmdRop1.Text = "1"
        Me.cmdRop1.UseVisualStyleBackColor = False
        '
        'cmdCons3
        '
        Me.cmdCons3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCons3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCons3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCons3.Location = New System.Drawing.Point(302, 568)
        Me.cmdCons3.Name = "cmdCons3"
        Me.cmdCons3.Size = New System.Drawing.Size(30, 30)
        Me.cmdCons3.TabIndex = 302
        Me.cmdCons3.Tag = ""
        Me.cmdCons3.Text = "3"
        Me.cmdCons3.UseVisualStyleBackColor = False
        '
        'cmdCons2
        '
        Me.cmdCons2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCons2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCons2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCons2.Location = New System.Drawing.Point(272, 568)
        Me.cmdCons2.Name = "cmdCons2"
        Me.cmdCons2.Size = New System.Drawing.Size(30, 30)
        Me.cmdCons2.TabIndex = 301
        Me.cmdCons2.Tag = ""
        Me.cmdCons2.Text = "2"
        Me.cmdCons2.UseVisualStyleBackColor = False
        '
        'cmdCons1
        '
        Me.cmdCons1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCons1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCons1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCons1.Location = New System.Drawing.Point(242, 568)
        Me.cmdCons1.Name = "cmdCons1"
        Me.cmdCons1.Size = New System.Drawing.Size(30, 30)
        Me.cmdCons1.TabIndex = 300
        Me.cmdCons1.Tag = ""
        Me.cmdCons1.Text = "1"
        Me.cmdCons1.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.Color.Transparent
        Me.Check2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.Location = New System.Drawing.Point(46, 608)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(157, 20)
        Me.Check2.TabIndex = 299
        Me.Check2.Tag = "Refresco"
        Me.Check2.Text = "Sin_Deposito"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.Location = New System.Drawing.Point(46, 566)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(190, 36)
        Me.Check1.TabIndex = 298
        Me.Check1.Tag = "Refresco"
        Me.Check1.Text = "Consumo"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.BackColor = System.Drawing.Color.Transparent
        Me.Check3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.Location = New System.Drawing.Point(46, 640)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(124, 20)
        Me.Check3.TabIndex = 297
        Me.Check3.Tag = "Refresco"
        Me.Check3.Text = "Ticket_BAI"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.BackColor = System.Drawing.Color.Transparent
        Me.Check4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check4.Location = New System.Drawing.Point(224, 640)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(108, 20)
        Me.Check4.TabIndex = 296
        Me.Check4.Tag = "Refresco"
        Me.Check4.Text = "Traspaso"
        Me.Check4.UseVisualStyleBackColor = False
        '
        'PanelFormasPago
        '
        Me.PanelFormasPago.BackColor = System.Drawing.SystemColors.Control
        Me.PanelFormasPago.ColorActivado = True
        Me.PanelFormasPago.ColorFondoPanel = System.Drawing.SystemColors.Control
        Me.PanelFormasPago.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelFormasPago.ColorVisible = True
        Me.PanelFormasPago.FlechaDerVisible = True
        Me.PanelFormasPago.FlechaIzqVisible = True
        Me.PanelFormasPago.Location = New System.Drawing.Point(372, 552)
        Me.PanelFormasPago.MovimientoActivado = True
        Me.PanelFormasPago.MovimientoVisible = True
        Me.PanelFormasPago.Name = "PanelFormasPago"
        Me.PanelFormasPago.NumColumnasPanelInterno = 4
        Me.PanelFormasPago.NumFilasPanelInterno = 1
        Me.PanelFormasPago.Size = New System.Drawing.Size(605, 82)
        Me.PanelFormasPago.TabIndex = 295
        Me.PanelFormasPago.Tag = ""
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(798, 456)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 90)
        Me.Button1.TabIndex = 294
        Me.Button1.Tag = "00"
        Me.Button1.Text = "00"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ClearEntryButton
        '
        Me.ClearEntryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearEntryButton.Image = CType(resources.GetObject("bt_ce.Image"), System.Drawing.Image)
        Me.ClearEntryButton.Location = New System.Drawing.Point(887, 456)
        Me.ClearEntryButton.Name = "bt_ce"
        Me.ClearEntryButton.Size = New System.Drawing.Size(90, 90)
        Me.ClearEntryButton.TabIndex = 293
        Me.ClearEntryButton.Tag = "CE"
        Me.ClearEntryButton.UseVisualStyleBackColor = True
        '
        'frmTotal
        '
        Me.frmTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frmTotal.Controls.Add(Me.cmdTerminarVenta)
        Me.frmTotal.Controls.Add(Me.Label8)
        Me.frmTotal.Controls.Add(Me.txtTotal)
        Me.frmTotal.Controls.Add(Me.txtDevolucion)
        Me.frmTotal.Controls.Add(Me.Label2)
        Me.frmTotal.Controls.Add(Me.txtEntregaCliente)
        Me.frmTotal.Controls.Add(Me.Label3)
        Me.frmTotal.Location = New System.Drawing.Point(372, 189)
        Me.frmTotal.Name = "frmTotal"
        Me.frmTotal.Size = New System.Drawing.Size(317, 357)
        Me.frmTotal.TabIndex = 240
        '
        'cmdTerminarVenta
        '
        Me.cmdTerminarVenta.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdTerminarVenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdTerminarVenta.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdTerminarVenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTerminarVenta.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTerminarVenta.ForeColor = System.Drawing.Color.Black
        Me.cmdTerminarVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTerminarVenta.Location = New System.Drawing.Point(18, 274)
        Me.cmdTerminarVenta.Name = "cmdTerminarVenta"
        Me.cmdTerminarVenta.Size = New System.Drawing.Size(289, 80)
        Me.cmdTerminarVenta.TabIndex = 281
        Me.cmdTerminarVenta.Text = "Terminar Venta"
        Me.cmdTerminarVenta.UseVisualStyleBackColor = False
        Me.cmdTerminarVenta.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(13, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(294, 55)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Total"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotal
        '
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotal.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(75, 68)
        Me.txtTotal.MaxLength = 50
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(153, 33)
        Me.txtTotal.TabIndex = 81
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDevolucion
        '
        Me.txtDevolucion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDevolucion.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevolucion.Location = New System.Drawing.Point(75, 235)
        Me.txtDevolucion.MaxLength = 50
        Me.txtDevolucion.Name = "txtDevolucion"
        Me.txtDevolucion.ReadOnly = True
        Me.txtDevolucion.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDevolucion.Size = New System.Drawing.Size(153, 33)
        Me.txtDevolucion.TabIndex = 84
        Me.txtDevolucion.Text = "0"
        Me.txtDevolucion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(23, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 27)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Su Entrega"
        '
        'txtEntregaCliente
        '
        Me.txtEntregaCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEntregaCliente.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntregaCliente.Location = New System.Drawing.Point(75, 146)
        Me.txtEntregaCliente.MaxLength = 50
        Me.txtEntregaCliente.Name = "txtEntregaCliente"
        Me.txtEntregaCliente.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEntregaCliente.Size = New System.Drawing.Size(153, 33)
        Me.txtEntregaCliente.TabIndex = 79
        Me.txtEntregaCliente.Text = "0"
        Me.txtEntregaCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(23, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 23)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Devolución"
        '
        'KeypadButton0
        '
        Me.KeypadButton0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton0.Image = CType(resources.GetObject("bt_0.Image"), System.Drawing.Image)
        Me.KeypadButton0.Location = New System.Drawing.Point(709, 456)
        Me.KeypadButton0.Name = "bt_0"
        Me.KeypadButton0.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton0.TabIndex = 292
        Me.KeypadButton0.Tag = "0"
        Me.KeypadButton0.UseVisualStyleBackColor = True
        '
        'KeypadButton7
        '
        Me.KeypadButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton7.Image = CType(resources.GetObject("bt_7.Image"), System.Drawing.Image)
        Me.KeypadButton7.Location = New System.Drawing.Point(709, 189)
        Me.KeypadButton7.Name = "bt_7"
        Me.KeypadButton7.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton7.TabIndex = 291
        Me.KeypadButton7.Tag = "7"
        Me.KeypadButton7.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmdAceptar)
        Me.Panel2.Controls.Add(Me.txtCant)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(44, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(933, 123)
        Me.Panel2.TabIndex = 238
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.Location = New System.Drawing.Point(564, 26)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(366, 78)
        Me.cmdAceptar.TabIndex = 241
        Me.cmdAceptar.Text = "APLICAR CAMBIO"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'txtCant
        '
        Me.txtCant.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCant.Font = New System.Drawing.Font("Verdana", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCant.Location = New System.Drawing.Point(385, 26)
        Me.txtCant.MaxLength = 50
        Me.txtCant.Name = "txtCant"
        Me.txtCant.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCant.Size = New System.Drawing.Size(153, 78)
        Me.txtCant.TabIndex = 80
        Me.txtCant.Text = "1"
        Me.txtCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(370, 52)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Producto "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeypadButton3
        '
        Me.KeypadButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton3.Image = CType(resources.GetObject("bt_3.Image"), System.Drawing.Image)
        Me.KeypadButton3.Location = New System.Drawing.Point(887, 367)
        Me.KeypadButton3.Name = "bt_3"
        Me.KeypadButton3.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton3.TabIndex = 290
        Me.KeypadButton3.Tag = "3"
        Me.KeypadButton3.UseVisualStyleBackColor = True
        '
        'KeypadButton2
        '
        Me.KeypadButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton2.Image = CType(resources.GetObject("bt_2.Image"), System.Drawing.Image)
        Me.KeypadButton2.Location = New System.Drawing.Point(798, 367)
        Me.KeypadButton2.Name = "bt_2"
        Me.KeypadButton2.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton2.TabIndex = 289
        Me.KeypadButton2.Tag = "2"
        Me.KeypadButton2.UseVisualStyleBackColor = True
        '
        'KeypadButton1
        '
        Me.KeypadButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton1.Image = CType(resources.GetObject("bt_1.Image"), System.Drawing.Image)
        Me.KeypadButton1.Location = New System.Drawing.Point(709, 367)
        Me.KeypadButton1.Name = "bt_1"
        Me.KeypadButton1.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton1.TabIndex = 288
        Me.KeypadButton1.Tag = "1"
        Me.KeypadButton1.UseVisualStyleBackColor = True
        '
        'KeypadButton4
        '
        Me.KeypadButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton4.Image = CType(resources.GetObject("bt_4.Image"), System.Drawing.Image)
        Me.KeypadButton4.Location = New System.Drawing.Point(709, 278)
        Me.KeypadButton4.Name = "bt_4"
        Me.KeypadButton4.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton4.TabIndex = 287
        Me.KeypadButton4.Tag = "4"
        Me.KeypadButton4.UseVisualStyleBackColor = True
        '
        'KeypadButton8
        '
        Me.KeypadButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton8.Image = CType(resources.GetObject("bt_8.Image"), System.Drawing.Image)
        Me.KeypadButton8.Location = New System.Drawing.Point(798, 189)
        Me.KeypadButton8.Name = "bt_8"
        Me.KeypadButton8.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton8.TabIndex = 283
        Me.KeypadButton8.Tag = "8"
        Me.KeypadButton8.UseVisualStyleBackColor = True
        '
        'KeypadButton5
        '
        Me.KeypadButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton5.Image = CType(resources.GetObject("bt_5.Image"), System.Drawing.Image)
        Me.KeypadButton5.Location = New System.Drawing.Point(798, 278)
        Me.KeypadButton5.Name = "bt_5"
        Me.KeypadButton5.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton5.TabIndex = 286
        Me.KeypadButton5.Tag = "5"
        Me.KeypadButton5.UseVisualStyleBackColor = True
        '
        'KeypadButton9
        '
        Me.KeypadButton9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton9.Image = CType(resources.GetObject("bt_9.Image"), System.Drawing.Image)
        Me.KeypadButton9.Location = New System.Drawing.Point(887, 189)
        Me.KeypadButton9.Name = "bt_9"
        Me.KeypadButton9.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton9.TabIndex = 284
        Me.KeypadButton9.Tag = "9"
        Me.KeypadButton9.UseVisualStyleBackColor = True
        '
        'KeypadButton6
        '
        Me.KeypadButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeypadButton6.Image = CType(resources.GetObject("bt_6.Image"), System.Drawing.Image)
        Me.KeypadButton6.Location = New System.Drawing.Point(887, 278)
        Me.KeypadButton6.Name = "bt_6"
        Me.KeypadButton6.Size = New System.Drawing.Size(90, 90)
        Me.KeypadButton6.TabIndex = 285
        Me.KeypadButton6.Tag = "6"
        Me.KeypadButton6.UseVisualStyleBackColor = True
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 5000
        '
        'tmrResalto
        '
        Me.tmrResalto.Interval = 500
        '
        'frEnviandoTicketBai
        '
        Me.frEnviandoTicketBai.Controls.Add(Me.ProgressBar1)
        Me.frEnviandoTicketBai.Controls.Add(Me.Label21)
        Me.frEnviandoTicketBai.Location = New System.Drawing.Point(352, 681)
        Me.frEnviandoTicketBai.Name = "frEnviandoTicketBai"
        Me.frEnviandoTicketBai.Size = New System.Drawing.Size(403, 27)
        Me.frEnviandoTicketBai.TabIndex = 320
        Me.frEnviandoTicketBai.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(174, 8)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(229, 12)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(3, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 18)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Enviando Ticket BAI"
        '
        'frmCajaEntradas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCajaEntradas"
        Me.Text = "frmCajaEntradas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frAnterior.ResumeLayout(False)
        Me.frAnterior.PerformLayout()
        Me.frmTotal.ResumeLayout(False)
        Me.frmTotal.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.frEnviandoTicketBai.ResumeLayout(False)
        Me.frEnviandoTicketBai.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
