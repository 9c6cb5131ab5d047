' A partial Windows Forms class whose two constructors set up the shared program state (the OleDb
' connection, its wrapper, company code, fiscal year and resizer) before anything else on the form
' runs. One constructor takes an open connection and a language from the caller. The other opens
' its own connection and reads the language from the first row of Parametros. Both end by calling
' lanzarPrincipal. The shared Instance property keeps a single form alive, creating it on first
' use and reactivating it afterwards.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports Avisos.clases
Imports AppCore

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCajaEntradas
    Inherits System.Windows.Forms.Form

#Region "declaraciones"
    ''' <summary>
    ''' Built per form; its last argument joins the assembly name and this type's full name, so
    ''' colour settings are looked up for this form specifically.
    ''' </summary>
    Dim _colorizer As UtilidadesNet.ColorearNet
    Dim _savedWidth As Double
    Dim _savedHeight As Double
    Dim _currentLanguage As String
    Dim _companyAndYear As String
    Dim _databaseName As String
    Dim _textColor As Color
    Public color_padre, color_resalto, color_boton, color_marcoboton, color_hijo, color_letra, color_cajatexto, color_foco As Color
#End Region

#Region " Codigo generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' The order matters: the connection, company code and fiscal year go into GlobalState first,
    ''' because the wrapper, colorizer, resizer and key below read them from there. These are
    ''' shared values, so creating this form replaces them for the whole program.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String)
        MyBase.New()
        GlobalState.OleConnection = conexion
        ' Here the wrapper is built around the caller's connection, the reverse of the
        ' parameterless constructor, which takes the OleDb connection from the wrapper.
        GlobalState.NetConnection = New UtilidadesNet.ConexionNet(GlobalState.OleConnection)
        GlobalState.CompanyCode = disco
        GlobalState.FiscalYear = proc
        _colorizer = New UtilidadesNet.ColorearNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & Me.GetType().ToString)
        GlobalState.Resizer = New UtilidadesNet.RedimensionarNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear)
        Me._currentLanguage = idiomaTrad
        ' The two codes are joined with no separator, so company "X1" and year "Y2" give "X1Y2".
        _companyAndYear = GlobalState.CompanyCode & GlobalState.FiscalYear
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        ' This is called last, after the connection, colours, resizer, key, database name and
        ' language are all set.
        lanzarPrincipal()
    End Sub

    Public Sub New()
        MyBase.New()

        ' This runs first because the connection, resizer, colorizer and key below all read
        ' GlobalState.CompanyCode and GlobalState.FiscalYear.
        ObtenerDisco_Procesador(GlobalState.CompanyCode, GlobalState.FiscalYear)
        ' The wrapper opens the connection itself, and the next line exposes its inner connection
        ' as the shared OleDb connection.
        GlobalState.NetConnection = UtilidadesNet.ConexionNet.AbrirConexion()
        GlobalState.OleConnection = GlobalState.NetConnection._conexion
        GlobalState.Resizer = New UtilidadesNet.RedimensionarNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear)
        _colorizer = New UtilidadesNet.ColorearNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & Me.GetType().ToString)
        _companyAndYear = GlobalState.CompanyCode & GlobalState.FiscalYear
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        ' This default stands if Parametros returns no rows.
        _currentLanguage = "ESP"
        Dim consultaIdioma As String = String.Format("Select * from Parametros")
        Dim lector As DataTableReader = GlobalState.NetConnection.ConsultaBD_DataTableReader(consultaIdioma)
        If lector.Read Then
            ' Only the first row is read; a null pLenguaje also falls back to "ESP".
            _currentLanguage = CStr(IIf(IsDBNull(lector("pLenguaje")), "ESP", lector("pLenguaje")))
        End If
        lanzarPrincipal()
    End Sub

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmCajaEntradas
        Get
            ' The arguments are used only when no form exists yet. Later calls ignore them and
            ' just bring the existing form forward, so a different connection or company passed
            ' then has no effect.
            If _cachedInstance Is Nothing Then
                _cachedInstance = New frmCajaEntradas(conexion, disco, proc, idiomaTrad)
            Else
                _cachedInstance.Activate()
            End If
            Return _cachedInstance
        End Get
    End Property

    ''' <summary>
    ''' Shared, so every caller of Instance gets this same form.
    ''' </summary>
    Private Shared _cachedInstance As frmCajaEntradas
    Private _components As System.ComponentModel.IContainer
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents lblNomFPago As System.Windows.Forms.Label
    Friend WithEvents frAnterior As System.Windows.Forms.Panel
    Friend WithEvents txtTotalAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDevolucionAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tmrResalto As System.Windows.Forms.Timer
    Friend WithEvents fr_separacionH1 As System.Windows.Forms.Panel
    Friend WithEvents frEnviandoTicketBai As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Dim _limitChecker As UtilidadesNet.Utilidades1Net
    Private _paymentPanels As List(Of Object)
    Friend WithEvents objFPago As PanelTactil2017.ObjetoPanel
    Dim _paymentMethodName As String
    Private _keypadTextBox As TextBox
    Dim _consumptionTickets, _cloakroomTickets As Integer
    Dim _employeeCode As Integer

#End Region

End Class
