''' <summary>
''' Names of the sale grid's columns and of the discount kinds that AplicarDescuento takes.
''' </summary>
Public Class Campos
    Public Const CodItem As String = "CodItem"
    Public Const cantidad As String = "cantidad"
    Public Const importe As String = "importe"
    Public Const CodEmp As String = "CodEmp"
    Public Const descEuros As String = "descEuros"
    Public Const descPorcentaje As String = "descPorcentaje"
End Class
