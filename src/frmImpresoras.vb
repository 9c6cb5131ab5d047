' Shows the rows of the impresoras table (nombre and codigo) in a grid. The constructor colours
' and resizes the form, then inspects the connection string to set es_MySQL and pick the value of
' cadena. The grid is filled once, when the form loads. Only the exit button does anything; it
' closes the form.
Imports AppCore

Public Class frmImpresoras
    Dim _anchoform As Double
    Dim _altoform As Double
    Dim _colorGUI As UtilidadesNet.ColorearNet
    Dim cadena As String = StringResources.traduce(6193)
    Dim es_MySQL As Boolean = False
    Public Sub New()
        ' _colorGUI must exist before lanzarPrincipal runs, because lanzarPrincipal calls
        ' ColorearFormulario on it.
        _colorGUI = New UtilidadesNet.ColorearNet(GlobalState.OleConnection, GlobalState.CompanyCode, GlobalState.FiscalYear, Reflection.Assembly.GetExecutingAssembly.GetName.Name & StringResources.traduce(3135) & Me.GetType.ToString)
        Call lanzarPrincipal()

        ' The connection string is lowercased before the two substring checks; if neither matches,
        ' es_MySQL stays False and cadena keeps its initial value.
        If LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains(StringResources.traduce(482)) Or LCase(GlobalState.NetConnection._conexion.ConnectionString).Contains(StringResources.traduce(491)) Then  'es de  actualizacion online
            es_MySQL = True
            cadena = StringResources.traduce(6214)
        End If
    End Sub
    Sub lanzarPrincipal()
        Call InitializeComponent() 'siempre en el Sub New
        _colorGUI.ColorearFormulario(Me)
        GlobalState.Resizer.ObtenerDimensiones(_anchoform, _altoform)
        GlobalState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, _anchoform, _altoform, True)
        ' After CambiarTamaño scales the form, both fields are overwritten with the form's new
        ' size, so they end up holding the resized dimensions.
        _anchoform = Me.Width
        _altoform = Me.Height
        Call CargarIdioma()
    End Sub
    Private Sub CargarIdioma()
        If GlobalState.LogoPath <> StringResources.traduce(48) Then

        End If
    End Sub

    Private Sub grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellClick
        ' A RowIndex of -1 means the header was clicked, so that click is ignored.
        If e.RowIndex > -1 Then
            Dim id As Integer
            id = e.RowIndex
        End If
    End Sub

    Private Sub frmImpresoras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargarimpresorasdisponibles()
    End Sub
    Sub cargarimpresorasdisponibles()
        Dim instruccion As String
        Dim rs As DataTableReader

        instruccion = "SELECT nombre,codigo FROM impresoras"
        rs = GlobalState.NetConnection.ConsultaBD_DataTableReader(instruccion)

        Do While rs.Read = True
            Me.grid.Rows.Add()
            Dim id As Integer
            ' AllowUserToAddRows is off, so there is no placeholder row and the last index is the
            ' row just added.
            id = Me.grid.Rows.Count - 1
            ' The same resource key names both the grid column and the reader field, so each grid
            ' column name must match a column name in the query.
            Me.grid.Rows(id).Cells(StringResources.traduce(3360)).Value = rs(StringResources.traduce(3360))
            Me.grid.Rows(id).Cells(StringResources.traduce(3347)).Value = rs(StringResources.traduce(3347))

        Loop
        rs.Close()
    End Sub
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Only closes the form; no selection is returned.
        Me.Close()
    End Sub
End Class
