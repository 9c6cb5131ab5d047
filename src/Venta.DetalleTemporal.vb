Imports UtilidadesNet
Imports AppCore

Partial Public Class Venta

    ''' <summary>
    ''' Reads the detail records of sale NumVenta and adds one grid row per record, copying reader
    ''' columns into grid cells. Rows already in the grid are kept, so calling it twice for the same
    ''' sale shows each line twice.
    ''' </summary>
    Public Sub ObtenerDatosDetalle(ByVal bd As ConexionNet, ByVal NumVenta As Long, ByVal grid As DataGridView)

        'Obtenemos los datos del detalle temporal (de la venta que hemos recuperado) y lo mostramos en el grid
        Dim sentencia As String = StringResources.GetString(18252) & NumVenta & StringResources.GetString(18363)
        ' NumVenta is placed between two resource strings to form the query. The reader is read to
        ' the end and closed after the loop.
        Dim dt_det As DataTableReader = bd.ConsultaBD_DataTableReader(sentencia)
        While dt_det.Read

            grid.Rows.Add()
            ' The index of the row just added, taken as the last position, because the value-less
            ' Add gives no reference to the row.
            Dim fila As Integer = grid.Rows.Count - 1

            grid.Rows(fila).Cells(StringResources.GetString(15540)).Value = dt_det(StringResources.GetString(3347))
            grid.Rows(fila).Cells(StringResources.GetString(18404)).Value = dt_det(StringResources.GetString(18427))
            grid.Rows(fila).Cells(StringResources.GetString(18444)).Value = dt_det(StringResources.GetString(18477))
            grid.Rows(fila).Cells(StringResources.GetString(18500)).Value = dt_det(StringResources.GetString(15292))
            grid.Rows(fila).Cells(StringResources.GetString(18533)).Value = dt_det(StringResources.GetString(18560))
            grid.Rows(fila).Cells(StringResources.GetString(8218)).Value = dt_det(StringResources.GetString(8205))
            ' This cell takes the NumVenta argument instead of a reader column, so every row added
            ' in one call holds the same sale number.
            grid.Rows(fila).Cells(StringResources.GetString(13240)).Value = NumVenta
            grid.Rows(fila).Cells(StringResources.GetString(18577)).Value = dt_det(StringResources.GetString(15880))

            grid.Rows(fila).Cells(StringResources.GetString(18606)).Value = dt_det(StringResources.GetString(16036))
            grid.Rows(fila).Cells(StringResources.GetString(15135)).Value = dt_det(StringResources.GetString(18631))
            grid.Rows(fila).Cells(StringResources.GetString(18660)).Value = dt_det(StringResources.GetString(15164))
            grid.Rows(fila).Cells(StringResources.GetString(18679)).Value = dt_det(StringResources.GetString(18704))
            grid.Rows(fila).Cells(StringResources.GetString(18719)).Value = dt_det(StringResources.GetString(15987))
            ' The cell and the reader column use the same resource id here and at the last copied
            ' field.
            grid.Rows(fila).Cells(StringResources.GetString(15369)).Value = dt_det(StringResources.GetString(15369))
            grid.Rows(fila).Cells(StringResources.GetString(18746)).Value = dt_det(StringResources.GetString(15188))
            grid.Rows(fila).Cells(StringResources.GetString(15563)).Value = dt_det(StringResources.GetString(18781))
            grid.Rows(fila).Cells(StringResources.GetString(15596)).Value = dt_det(StringResources.GetString(18804))
            grid.Rows(fila).Cells(StringResources.GetString(18817)).Value = dt_det(StringResources.GetString(18817))
        End While
        dt_det.Close()

    End Sub

    'Comprobamos si esta Caja tiene ventas activas
    '0 --> No tiene ventas activas
    Public Function ObtenerCantidadVentasActivas(ByVal bd As ConexionNet) As Integer


        ' Stays 0 when the query returns no row.
        Dim cantidad As Integer = 0
        Dim sentencia As String = StringResources.GetString(18844)

        Dim dt_vc As DataTableReader = bd.ConsultaBD_DataTableReader(sentencia)
        If dt_vc.Read Then
            ' Only the first row is read. Its value is converted implicitly to Integer, which
            ' throws if it is DBNull or not numeric.
            cantidad = dt_vc(StringResources.GetString(19052))
        End If
        dt_vc.Close()

        Return cantidad

    End Function

    ''' <summary>
    ''' Builds one list of column and value pairs from the row's cells, then inserts it as a new
    ''' record or updates the existing one. AplicarDescuentoLineas calls it with nuevo False after
    ''' rewriting the subtotal, discount and tax cells, so those rewritten values are what gets
    ''' stored.
    ''' </summary>
    Public Sub GrabarDetalleFacturaTemp(ByVal bd As ConexionNet, ByVal filaGrid As DataGridViewRow, ByVal nuevo As Boolean)

        Dim sentencia As String = ""


        ' The list starts with GlobalState.NoSelection, and the same closing resource string
        ' follows every value appended below. Cell values are appended as they are, with no quote
        ' doubling.
        sentencia = StringResources.GetString(4320) & GlobalState.NoSelection & StringResources.GetString(3555)

        sentencia = sentencia & StringResources.GetString(4345) & filaGrid.Cells(StringResources.GetString(15540)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4360) & filaGrid.Cells(StringResources.GetString(18404)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4379) & filaGrid.Cells(StringResources.GetString(18533)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(3971) & filaGrid.Cells(StringResources.GetString(18606)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4398) & filaGrid.Cells(StringResources.GetString(8218)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(15859) & filaGrid.Cells(StringResources.GetString(18577)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4451) & filaGrid.Cells(StringResources.GetString(18444)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(19069) & filaGrid.Cells(StringResources.GetString(18719)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(19088) & filaGrid.Cells(StringResources.GetString(18746)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(15213) & filaGrid.Cells(StringResources.GetString(15563)).Value & StringResources.GetString(3555)
        ' When the cell read at the line above holds -1, an empty string is written in place of
        ' the other cell's value. IIf evaluates both branches anyway, so both cells must exist.
        sentencia = sentencia & StringResources.GetString(15261) & IIf(filaGrid.Cells(StringResources.GetString(15563)).Value = -1, "", filaGrid.Cells(StringResources.GetString(18500)).Value) & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4590) & filaGrid.Cells(StringResources.GetString(15596)).Value & StringResources.GetString(3555)
        ' A fixed fragment with no cell value, placed between the grid fields.
        sentencia &= StringResources.GetString(19115)
        sentencia = sentencia & StringResources.GetString(4491) & filaGrid.Cells(StringResources.GetString(19142)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4522) & filaGrid.Cells(StringResources.GetString(19171)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(19190) & filaGrid.Cells(StringResources.GetString(18817)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(4577) & filaGrid.Cells(StringResources.GetString(19219)).Value & StringResources.GetString(3555)
        sentencia = sentencia & StringResources.GetString(19230) & filaGrid.Cells(StringResources.GetString(19247)).Value & StringResources.GetString(3555)


        ' Two more fixed fragments are appended only when inserting. An update leaves them out.
        If nuevo Then

            sentencia &= StringResources.GetString(19272)
            sentencia &= StringResources.GetString(19293)


            bd.Insert_BD_Local(StringResources.GetString(19314), sentencia, _terminalCode, IsPosted, "")
        Else
            ' The update's condition joins GlobalState.NoSelection with the value of the cell that
            ' is also written into the list at the Num line above, so it matches only records that
            ' hold that same value.
            bd.Update_BD_Local(StringResources.GetString(19314), sentencia, _terminalCode, IsPosted, StringResources.GetString(19355) & GlobalState.NoSelection & StringResources.GetString(14992) & filaGrid.Cells(StringResources.GetString(15596)).Value, False, "", "", "", -1L)
        End If

    End Sub

End Class
