Imports UtilidadesNet
Imports PanelTactil2017
Imports AppCore


''' <summary>
''' Shows a touch-screen employee picker as a dialog and can ask for that employee's password on an
''' on-screen keypad before closing with OK. The constructor sets up the styler, then builds and
''' scales the form, and the employee items are loaded as a field when the instance is created. On
''' Load each item's click is wired to ClickenImagen. A click records the item in Valor and reads
''' the expected password from Extra; if that password is empty the dialog closes at once. Otherwise
''' the list is hidden, the keypad panel is shown and txtPW takes focus, which makes it the target
''' of EscribirTeclado. The accept button closes with OK only when the typed text matches.
''' </summary>
Public Class frmEmpleados

    Dim AnchoForm As Double
    Dim AltoForm As Double
    Dim bErrorConexion As Boolean = False
    ''' <summary>
    ''' Construir_pantalla casts each element to ObjetoPanel, so an element of any other type stops
    ''' that loop with a cast error.
    ''' </summary>
    Dim aEmpleados As List(Of Object) = GlobalState.BuildButtonItems(GlobalState.NetConnection)
    Dim gEstiloFormularios As ColorearNet
    Dim Rutalogo As String = ""
    Dim bEsDemo As Boolean = False
    Dim ComprobacionNet As New ComprobacionesNet
    ''' <summary>
    ''' ClickenImagen adds one entry per click, so clicking several employees before closing leaves
    ''' several entries.
    ''' </summary>
    Public Valor As New List(Of Object)
#Region "Onload"
    Sub New()

        ' The styler must exist before lanzarPrincipal runs, because ColorearFormulario uses it
        ' there and txtPW_GotFocus uses it later; its key joins the assembly name and the type
        ' name with a form-feed character.
        gEstiloFormularios = New ColorearNet(GlobalState.OleConnection, GlobalState.CompanyCode, _
                                                  GlobalState.FiscalYear, Reflection.Assembly.GetExecutingAssembly.GetName.Name & ControlChars.FormFeed & Me.GetType().ToString)

        lanzarPrincipal()

        ' The connection string is lowered with LCase, so either marker is matched regardless of
        ' case.
        If LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("dalvimex") Or LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains("soldazo") Then
            bEsDemo = True
            Rutalogo = "C:\Renvevel\Modules\..\tpv_devel\Temp\ModuloCajaEntradas\Logo.png"
        End If

    End Sub
    Sub lanzarPrincipal()
        InitializeComponent()
        gEstiloFormularios.ColorearFormulario(Me)

        ' The Resizer fills AnchoForm and AltoForm by reference, the form is scaled from its
        ' designer size to them, and the fields are then replaced with the size it actually got.
        GlobalState.Resizer.ObtenerDimensiones(AnchoForm, AltoForm)
        GlobalState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, AnchoForm, AltoForm, True)
        AnchoForm = Me.Width
        AltoForm = Me.Height

        PersonalizarBotones()

    End Sub

    Private Sub frmEmpleados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The handlers are attached here rather than in the constructor, after InitializeComponent
        ' has created panelEmpleados.
        Construir_pantalla()
    End Sub
#End Region

#Region "PersonalizarBotones"

    Private Sub PersonalizarBotones()
        If Not GlobalState.LogoPath = "NORRENEX" Then

        End If
    End Sub
#End Region

#Region "Construir_pantalla"

    Private Sub Construir_pantalla()
        For Each obj As ObjetoPanel In aEmpleados
            AddHandler obj.ClickBoton, AddressOf ClickenImagen
        Next
        panelEmpleados.MostrarLista(aEmpleados)
    End Sub
#End Region


#Region "FORMULARIOS OBJETO PANEL CAMBIO DE ROLES PCAJA"
    Private Sub ClickenImagen(sender As Object, e As ObjetoPanel)
        ' e.Valor must hold a GlobalState.PanelItem, or this assignment fails.
        Dim objPanelEmpleados As GlobalState.PanelItem = e.Valor
        Valor.Add(objPanelEmpleados)
        ' The label joins the description with the first letter of the category, so "Ana" in
        ' "Caja" shows "Ana C"; an empty Category makes Substring throw.
        lblNomEmpledo.Text = objPanelEmpleados.Description & " " & objPanelEmpleados.Category.Substring(0, 1)
        lblNomEmpledo.Tag = objPanelEmpleados.Code
        lblNomEmpledo.Visible = True

        ' Extra holds the expected password, and DBNull becomes an empty string so the comparisons
        ' below work on text.
        txtPW.Tag = IIf(IsDBNull(objPanelEmpleados.Extra), "", objPanelEmpleados.Extra)
        txtPW.Text = ""
        ' The box has just been cleared, so an empty expected password counts as already matched
        ' and the dialog closes with OK without showing the keypad.
        If (txtPW.Tag = txtPW.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        panelEmpleados.Visible = False
        MostrarTeclado()
        txtPW.Focus()
    End Sub

    Private Function ConsultaPasword(ByVal psw As String, ByVal Id_empleado As Integer) As Boolean
        Dim valor As Boolean = False
        Dim dtr As Data.DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader("Select Password from empleado where id_empleados =" & Id_empleado)

        ' The result is True only when a row is returned and its Password text equals psw exactly;
        ' no row gives False.
        If dtr.Read Then
            If dtr.Item("Password").ToString = psw Then
                valor = True
            End If
        End If
        Return valor
    End Function

    Private Sub bt_salir_empleados_Click(sender As Object, e As EventArgs) Handles bt_salir_empleados.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "VALIDAR CONTRASEÑA"
    Private Sub bt_aceptarcontr_Click(sender As Object, e As EventArgs) Handles bt_aceptarcontr.Click

        ' The text is compared with the Tag set by ClickenImagen; on a mismatch the form stays
        ' open and focus goes back to the box.
        If txtPW.Tag = txtPW.Text Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            txtPW.Focus()
            Exit Sub
        End If
    End Sub


#End Region

#Region "OBJETOS FORMULARIOS TACTIL"
    ''' <summary>
    ''' Every on-screen key, digits and letters alike, goes through EscribirTeclado with the pressed
    ''' button as sender.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button23.Click, bt_8.Click, Button24.Click, bt_9.Click,
                                                        Button25.Click, bt_6.Click, Button26.Click, bt_5.Click,
                                                        Button27.Click, bt_4.Click, Button28.Click, bt_1.Click,
                                                        Button29.Click, bt_2.Click, Button30.Click, bt_3.Click,
                                                        Button31.Click, bt_7.Click, Button32.Click, bt_0.Click,
                                                        Button33.Click, bt_ce.Click, Button12.Click, Button11.Click,
                                                        Button13.Click, Button10.Click, Button14.Click, Button9.Click,
                                                        Button15.Click, Button8.Click, Button16.Click, Button7.Click,
                                                        Button17.Click, Button6.Click, Button18.Click, Button5.Click,
                                                        Button19.Click, Button2.Click, Button20.Click, Button21.Click,
                                                        Button22.Click, Button34.Click, Button35.Click, Button36.Click

        EscribirTeclado(sender)
    End Sub
    ''' <summary>
    ''' This is the keypad's target box; it stays Nothing until txtPW gets focus, and until then key
    ''' presses do nothing.
    ''' </summary>
    Dim ComponenteTextBox As TextBox
    Public Sub EscribirTeclado(ByVal tecla As Object)
        Dim ValorEscribir As Int32

        If ComponenteTextBox IsNot Nothing Then
            ' When all the text is selected, including empty text where both lengths are 0, it is
            ' cleared so the next key replaces it.
            If ComponenteTextBox.SelectionLength = ComponenteTextBox.Text.Length Then
                ComponenteTextBox.Text = ""
            End If
            ComponenteTextBox.SelectionStart = ComponenteTextBox.Text.Length ' Pasamos el foco a el último caracter que hay en el TextBox 
            Dim btnTecla As Button = tecla

            ' Tags longer than one character name special keys: "bt_intro" acts as backspace and
            ' "aa" as a space.
            If btnTecla.Tag.Length > 1 Then ' Si el Tag tiene más de un carácter hacemos ...
                If btnTecla.Tag = "bt_intro" Then
                    ValorEscribir = Keys.Back ' Convertimos a ASCII

                Else
                    If btnTecla.Tag = "aa" Then
                        ValorEscribir = Keys.Space
                    End If
                End If
            Else
                'Convertimos en ASCII el texto del Tag del botón
                Dim caracter As Char = btnTecla.Tag
                ' A one-character Tag becomes its character code, for example "7" gives 55, which
                ' Chr turns back into the character below.
                ValorEscribir = Asc(caracter)
            End If
            ' Ignoramos el eventual error que nos pueda generar el asignarle valores al TextBox
            On Error Resume Next
            If ComponenteTextBox.ReadOnly = False Then

                ' Keys.Back is 8, and backspace on an empty box changes nothing; Enter (13) adds
                ' nothing, and any other code is appended.
                If ValorEscribir = Keys.Back And Len(ComponenteTextBox.Text) > 0 Then ' Según el código ASCII que sea le asigno una acción distinta 
                    ComponenteTextBox.Text = ComponenteTextBox.Text.Substring(0, Len(ComponenteTextBox.Text) - 1)
                ElseIf ValorEscribir <> Keys.Back And ValorEscribir <> Keys.Enter Then ' Si no es la tecla de borrar, ni la de Intro, sigo añadiendo valores al TextBox
                    ComponenteTextBox.Text = ComponenteTextBox.Text & Chr(ValorEscribir)
                End If
            End If
            On Error GoTo 0 ' Descatamos el control de errores
        End If
    End Sub


#End Region

    Private Sub txtPW_GotFocus(sender As Object, e As EventArgs) Handles txtPW.GotFocus

        ' Focus makes the sender the keypad target and paints it with the style's focus colour.
        ComponenteTextBox = sender
        txtPW.BackColor = gEstiloFormularios.ObtenerColor_Foco
    End Sub

    Private Sub MostrarTeclado()
        ' Panel1 holds the keypad buttons that are wired to Button10_Click.
        Panel1.Visible = True
    End Sub


End Class
