' Plain stand-in for the maker's ConteoCierreCaja cash-closing window, which can't be had: the
' window opens and closes; counting and closing the cash are the real module's.
Imports System.Data.OleDb

Namespace Global.ConteoCierreCaja

    Public Class frmCierreCaja
        Inherits Form

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String)
            Text = "Cierre de caja"
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(New Button With {.Text = "Salir", .Dock = DockStyle.Bottom, .Height = 60, .DialogResult = DialogResult.Cancel})
        End Sub

    End Class

End Namespace
