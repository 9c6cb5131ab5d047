' Stand-in for the maker's Avisos notice windows, which can't be had: plain modal windows that
' show their message and close with their button.
Imports System.Data.OleDb
Imports UtilidadesNet

Namespace Global.Avisos

    Public Class frmAviso
        Inherits Form

        Public ReadOnly Mensaje As String

        Public Sub New(ByVal titulo As String, ByVal mensaje As String)
            Me.Mensaje = mensaje
            Text = titulo
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(645, 384)
            Dim boton As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .Height = 60, .DialogResult = DialogResult.OK}
            Controls.Add(New Label With {.Text = mensaje, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Verdana", 14)})
            Controls.Add(boton)
            AcceptButton = boton
        End Sub

    End Class

    ''' <summary>TicketBAI is on but its certificate or company data are missing.</summary>
    Public Class frmAvisoTicketbai
        Inherits frmAviso

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal mensaje As String, ByVal punto As Point, ByVal tamaño As Size)
            MyBase.New("TicketBAI", If(mensaje = "", "Faltan los datos del certificado o de la empresa para TicketBAI", mensaje))
            Location = punto
            Size = tamaño
        End Sub

    End Class

    ''' <summary>VeriFactu is on but its certificate or company data are missing.</summary>
    Public Class frmAvisoVeriFactu
        Inherits frmAviso

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal mensaje As String, ByVal punto As Point, ByVal tamaño As Size)
            MyBase.New("VeriFactu", If(mensaje = "", "Faltan los datos del certificado o de la empresa para VeriFactu", mensaje))
            Location = punto
            Size = tamaño
        End Sub

    End Class

    ''' <summary>The item limit of the licence has been reached.</summary>
    Public Class frmAvisoLimite
        Inherits frmAviso

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal redimensionar As RedimensionarNet, ByVal idioma As String, ByVal mensaje As String)
            MyBase.New("Límite", mensaje)
        End Sub

    End Class

    ''' <summary>The licence has expired or is not valid.</summary>
    Public Class frmModCaducado
        Inherits frmAviso

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal redimensionar As RedimensionarNet, ByVal idioma As String)
            MyBase.New("Licencia", "La licencia no es válida o ha caducado")
        End Sub

    End Class

End Namespace
