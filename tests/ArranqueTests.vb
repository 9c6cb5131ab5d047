Imports AppCore
Imports Caja_Entradas

''' <summary>J1 and J2: the till's two starts.</summary>
Public Class ArranqueTests

    <Fact>
    Public Sub ArranqueSolo_TomaEmpresaYEjercicioDeDatosPcAbreLaBaseDelAjusteYColoreaYTraduce()
        ' Building the till once names the Informes database in GlobalState and makes the
        ' colour and translation tables.
        NuevaCaja()
        Dim informes As New UtilidadesNet.ConexionNet(GlobalState.ReportConnection)
        ' Clearing datos_pc first leaves only the two rows below; the assertions expect company 7
        ' and year 2031, the values of the row inserted first.
        informes.GrabacionBD("DELETE FROM datos_pc")
        informes.GrabacionBD("INSERT INTO datos_pc (Disco, procesador) VALUES ('7', '2031')")
        informes.GrabacionBD("INSERT INTO datos_pc (Disco, procesador) VALUES ('8', '2032')")
        Vaciar("Parametros", "colores_formulario", "traducciones")
        ' A single Parametros row makes ENG the language whose translations the start looks up.
        Bd().GrabacionBD("INSERT INTO Parametros (pLenguaje) VALUES ('ENG')")
        ' The colour is stored under the form's full type name, and fondoBoton goes to every
        ' button, so cmdSalir is expected to turn red.
        Bd().GrabacionBD("INSERT INTO colores_formulario VALUES ('CajaEntradas.Caja_Entradas.frmCajaEntradas', 'fondoBoton', " & Color.Red.ToArgb() & ")")
        Bd().GrabacionBD("INSERT INTO traducciones VALUES ('ENG', 'Terminar', 'Exit')")
        Try
            Dim caja As New frmCajaEntradas()

            Assert.Equal("7", GlobalState.CompanyCode)
            Assert.Equal("2031", GlobalState.FiscalYear)
            ' The path should end with the file that the tests' App.config names, not the default
            ' CajaEntradas.accdb.
            Assert.EndsWith("datos/Pruebas.accdb", GlobalState.NetConnection._conexion.DataSource)
            Assert.Same(GlobalState.NetConnection._conexion, GlobalState.OleConnection)
            Assert.Equal("Exit", caja.cmdSalir.Text)
            Assert.Equal(Color.Red.ToArgb(), caja.cmdSalir.BackColor.ToArgb())
            ' cmdCierre keeps its designed text because traducciones holds no entry for it.
            Assert.Equal("Cierre_caja", caja.cmdCierre.Text)
        Finally
            ' Emptying the tables again keeps the ENG language and red buttons out of later tests.
            Vaciar("Parametros", "colores_formulario", "traducciones")
        End Try
    End Sub

    <Fact>
    Public Sub Instance_DaLaMismaVentanaYGuardaLaConexionDeLaPrimeraLlamada()
        ' Two separate connections let the assertions tell which call's connection GlobalState
        ' keeps.
        Dim primera = UtilidadesNet.ConexionNet.AbrirConexion()._conexion
        Dim segunda = UtilidadesNet.ConexionNet.AbrirConexion()._conexion

        Dim caja As frmCajaEntradas = frmCajaEntradas.Instance(primera, "1", "2026", "ESP")
        Assert.Same(caja, frmCajaEntradas.Instance(segunda, "2", "2027", "ENG"))

        Assert.Same(primera, GlobalState.OleConnection)
        Assert.Equal("1", GlobalState.CompanyCode)
        Assert.True(caja.Controls.Count > 0)
    End Sub

End Class
