' Sets up the cash-desk window at startup: it builds the controls, colours, sizes and translates
' the form, and copies the colour scheme into the form's colour properties. lanzarPrincipal drives
' the sequence, and the control build must come first because every later step works on those
' controls. Shared state in GlobalState holds the working database connection, the report
' connection, the language helper and the border colour, which other routines here read. The
' remaining routines open Access files through the ACE OLE DB provider, either the reports file
' under the startup folder or a file the user picks.
Imports Impresoras
Imports AppCore

Partial Public Class frmCajaEntradas

    'Requerido por el Diseñador de Windows Forms

    Public Sub lanzarPrincipal()

        ControlEventos()
        CheckStartupFile()

        _colorizer.ColorearFormulario(Me)


        ' The saved dimensions are read first and passed with the current size to the resizer, and
        ' the size the form ends up with is then stored back as the new saved size.
        GlobalState.Resizer.ObtenerDimensiones(_savedWidth, _savedHeight)
        GlobalState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, _savedWidth, _savedHeight, True)
        _savedWidth = Me.Width
        _savedHeight = Me.Height

        TranslateForm()

        ' The colour properties below are set only after the form has already been coloured.
        _textColor = _colorizer.Obtenercolorletra ' color del formulario padre(Administrador)

        Me.color_padre = _colorizer.ObtenercolorHijo
        Me.color_resalto = _colorizer.ObtenerColor_Resalto
        Me.color_boton = _colorizer.ObtenercolorFondoBoton
        Me.color_marcoboton = _colorizer.ObtenerColor_MarcoBoton

        ' DI COLOR A LAS CLASES (PRUEBAS)
        Me.color_hijo = _colorizer.ObtenercolorHijo
        Me.color_letra = _colorizer.Obtenercolorletra

        Me.color_cajatexto = _colorizer.ObtenercolorTextBox

        Me.color_foco = _colorizer.ObtenerColor_Foco

        GlobalState.BorderColor = _colorizer.ObtenerColor_MarcoBoton

    End Sub

    ''' <summary>
    ''' Builds the window's controls, which wires their events, and starts the timer that marks
    ''' the chosen ticket counts.
    ''' </summary>
    Private Sub ControlEventos()
        InitializeComponent()
        tmrResalto.Enabled = True
    End Sub
    Private Sub TranslateForm()
        ' Translation runs only when the current language differs from this Spanish value, and
        ' each run replaces GlobalState.Languages with a new instance.
        If _currentLanguage <> "español(espana)" Then

            GlobalState.Languages = New UtilidadesNet.IdiomasNet
            GlobalState.Languages.TraducirFormulario(GlobalState.OleConnection, Me)

        End If

    End Sub


    ''' <summary>
    ''' The reports connection is only created here and is left closed, so callers must open it
    ''' before use.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim CadenaConexion As String
        CadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\datos\Informes.accdb"
        GlobalState.ReportConnection = New OleDb.OleDbConnection(CadenaConexion)
    End Sub

    Private Sub SelectDatabaseFile()
        Dim abrir As OpenFileDialog = New OpenFileDialog()

        abrir.Title = "Abrir Base de datos "
        abrir.InitialDirectory = "\datos"
        abrir.Filter = "BD. Microsoft Access - Versiones a partir del año 2007(*.accdb)|*.accdb|BD. Microsoft Access - Versiones hasta 2003 (*.mdb) |*.mdb"
        ' Index 2 makes the .mdb filter the one selected when the dialog opens.
        abrir.FilterIndex = 2
        abrir.RestoreDirectory = True

        If abrir.ShowDialog() = DialogResult.OK Then
            Try
                Dim fichero As String
                fichero = abrir.FileName
                If fichero.Length > 0 Then
                    Dim CadenaConexion As String
                    CadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fichero
                    GlobalState.OleConnection = New OleDb.OleDbConnection(CadenaConexion)
                    ' An Open failure goes on to the error message below, and leaves OleConnection
                    ' assigned but closed.
                    Try
                        GlobalState.OleConnection.Open()

                    Catch ex As Exception
                        'coloco un breakpoint en esta linea para comprobar el error.
                        Throw
                    End Try

                End If
            Catch ex As Exception
                MessageBox.Show("ERROR, al abrir la Base de Datos:" & ex.Message)
            End Try
        Else

        End If
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        ' The name is the file name up to its first dot; for example a data source of
        ' C:\datos\Ventas.accdb gives Ventas, returned as VENTAS.
        nombre = Split(System.IO.Path.GetFileName(GlobalState.OleConnection.DataSource), ".")(0)

        ' For an ACE or Jet connection string, the connection's Database value replaces the name
        ' taken from the file.
        If LCase(GlobalState.OleConnection.ConnectionString).Contains("microsoft.ace.oledb.12.0") Or LCase(GlobalState.OleConnection.ConnectionString).Contains("microsoft.jet.oledb.4.0") Then
            'es acces
            nombre = GlobalState.OleConnection.Database
        End If


        Return UCase(nombre)

    End Function

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' Both outputs start empty, so they stay empty when datos_pc has no rows.
        disco = ""
        procesador = ""

        Dim CadenaConexion As String
        CadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\datos\Informes.accdb"
        Dim ConexionInf As OleDb.OleDbConnection
        ConexionInf = New OleDb.OleDbConnection(CadenaConexion)
        ConexionInf.Open()
        Dim MiConexionInf As UtilidadesNet.ConexionNet = New UtilidadesNet.ConexionNet(ConexionInf)

        Dim Consulta As String = "SELECT Disco, procesador FROM datos_pc"
        Dim tabla As DataTableReader
        tabla = MiConexionInf.ConsultaBD_DataTableReader(Consulta)

        ' Only the first row is read, and any further rows are ignored.
        If tabla.Read Then
            disco = tabla("Disco")
            procesador = tabla("procesador")
        End If

        ConexionInf.Close()

    End Sub

    Private Sub CheckStartupFile()

        ' Any error from here down, including an empty or failed query, is skipped without a
        ' message.
        On Error Resume Next

        Dim cs As String = "<consulta>"
        Dim Tabla As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(cs)

        If Tabla.Read Then
            If System.IO.File.Exists(Application.StartupPath & "<ruta>" & Tabla("<campo>")) Then
            End If
        End If

        On Error GoTo 0

    End Sub

    Private Sub frmCajaEntradas_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin

    End Sub

    Private Sub frmCajaEntradas_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

    End Sub
    Private Sub frmCajaEntradas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub tmrIdiomas_Tick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick
        ' The timer turns itself off on its first tick, so the handler runs once each time the
        ' timer is enabled.
        tmrIdiomas.Enabled = False
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
