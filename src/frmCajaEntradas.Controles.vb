Partial Class frmCajaEntradas
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents Lb_empleados As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ClearEntryButton As System.Windows.Forms.Button
    Friend WithEvents frmTotal As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtDevolucion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents KeypadButton0 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton7 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtCant As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents KeypadButton3 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton2 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton1 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton4 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton8 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton5 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton9 As System.Windows.Forms.Button
    Friend WithEvents KeypadButton6 As System.Windows.Forms.Button
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFormasPago As PanelTactil2017.PanelTactil
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdRop3 As System.Windows.Forms.Button
    Friend WithEvents cmdRop2 As System.Windows.Forms.Button
    Friend WithEvents cmdRop1 As System.Windows.Forms.Button
    Friend WithEvents cmdCons3 As System.Windows.Forms.Button
    Friend WithEvents cmdCons2 As System.Windows.Forms.Button
    Friend WithEvents cmdCons1 As System.Windows.Forms.Button
    Friend WithEvents cmdCambiaPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdImpresora As System.Windows.Forms.Button
    Friend WithEvents cmdCierre As System.Windows.Forms.Button
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents lbl_Empleado As System.Windows.Forms.Label
    Friend WithEvents cmdTerminarVenta As System.Windows.Forms.Button
End Class
