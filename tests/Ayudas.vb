Imports System.Reflection
Imports AppCore
Imports Caja_Entradas
Imports UtilidadesNet

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's own connection to the tests' database (App.config names
''' it), the till as the host program builds it, raising a control's events through its own
''' On... method so that the form's Handles wiring runs, and closing the modal windows an action
''' opens. The windows are never shown: their Load would stop at the hidden configuration query.
''' </summary>
Public Module Ayudas

    Private _bd As ConexionNet

    Public Function Bd() As ConexionNet
        If _bd Is Nothing Then _bd = ConexionNet.AbrirConexion()
        Return _bd
    End Function

    Public Sub Vaciar(ByVal ParamArray tablas() As String)
        For Each tabla As String In tablas
            Bd().GrabacionBD("DELETE FROM " & tabla)
        Next
    End Sub

    ''' <summary>The first value of the first row that sql reads.</summary>
    Public Function Valor(ByVal sql As String) As Object
        Dim lector As DataTableReader = Bd().ConsultaBD_DataTableReader(sql)
        Return If(lector.Read(), lector(0), Nothing)
    End Function

    ''' <summary>The till as the host program builds it, for company 1 and year 2026.</summary>
    Public Function NuevaCaja() As frmCajaEntradas
        Return New frmCajaEntradas(Bd()._conexion, "1", "2026", "ESP")
    End Function

    ''' <summary>The limit checker that Load builds right after the hidden configuration query.</summary>
    Public Sub FijarLimites(ByVal caja As frmCajaEntradas)
        GetType(frmCajaEntradas).GetField("_limitChecker", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(caja, New Utilidades1Net(GlobalState.NetConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, caja.obtenerNombreBD(), Application.StartupPath))
    End Sub

    ''' <summary>Runs accion in a culture whose decimal separator is a comma (es-ES).</summary>
    Public Sub ConComaDecimal(ByVal accion As Action)
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            accion()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    Public Function Privado(ByVal objeto As Object, ByVal metodo As String, ByVal ParamArray args() As Object) As Object
        Return objeto.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(objeto, args)
    End Function

    Public Function Campo(ByVal objeto As Object, ByVal nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(objeto)
    End Function

    ''' <summary>Whether the control is set visible (its form is never shown here).</summary>
    Public Function Marcado(ByVal control As Control) As Boolean
        Return CBool(GetType(Control).GetProperty("VisibleInternal", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(control))
    End Function

    ''' <summary>The touch panels a control holds, in order.</summary>
    Public Function Paneles(ByVal control As Control) As List(Of PanelTactil2017.ObjetoPanel)
        Dim lista As New List(Of PanelTactil2017.ObjetoPanel)
        For Each hijo As Control In control.Controls
            If TypeOf hijo Is PanelTactil2017.ObjetoPanel Then lista.Add(DirectCast(hijo, PanelTactil2017.ObjetoPanel)) Else lista.AddRange(Paneles(hijo))
        Next
        Return lista
    End Function

    Public Sub Lanzar(ByVal objeto As Object, ByVal metodo As String, ByVal args As EventArgs)
        Try
            objeto.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(objeto, {args})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Public Sub Pulsar(ByVal control As Control)
        Lanzar(control, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>What the last CerrarModales caught: errors of the action and of the windows'
    ''' events, as the program's start reports them.</summary>
    Public Errores As New List(Of Exception)

    ''' <summary>Runs accion and closes every window it opens, after alAbrir has worked on it;
    ''' returns those windows.</summary>
    Public Function CerrarModales(ByVal accion As Action, Optional ByVal alAbrir As Action(Of Form) = Nothing) As List(Of Form)
        Dim vistos As New List(Of Form)
        Dim antes As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim informar As Threading.ThreadExceptionEventHandler = Sub(s, e) Errores.Add(e.Exception)
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(v) v.Visible AndAlso Not antes.Contains(v) AndAlso Not vistos.Contains(v)).ToList()
                                       vistos.Add(f)
                                       Try
                                           If alAbrir IsNot Nothing Then alAbrir(f)
                                       Finally
                                           f.Close()
                                       End Try
                                   Next
                               End Sub
        Errores.Clear()
        AddHandler Application.ThreadException, informar
        reloj.Start()
        Try
            accion()
        Catch ex As Exception
            Errores.Add(ex)
        Finally
            reloj.Dispose()
            RemoveHandler Application.ThreadException, informar
        End Try
        Return vistos
    End Function

End Module
