' Stand-in for the maker's UtilidadesNet form helpers, which can't be had: ColorearNet (colours
' stored per form, in a table of its own), RedimensionarNet (fits a form to the screen's working
' area), IdiomasNet (replaces control texts by the stored translations of the language that
' Parametros names, in a table of its own) and ComprobacionesNet (key filters; a refused key
' comes back as Chr(0)).
Imports System.Data.OleDb
Imports System.Globalization

Namespace Global.UtilidadesNet

    ''' <summary>
    ''' Colours stored for one form key (elements hijo, letra, fondoBoton, marcoBoton, cajaTexto,
    ''' resalto, foco as ARGB numbers). The getters give a default for an element with none.
    ''' </summary>
    Public Class ColorearNet

        Private ReadOnly _colores As New Dictionary(Of String, Color)

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal formulario As String)
            Dim bd As New ConexionNet(conexion)
            bd.GrabacionBD("CREATE TABLE IF NOT EXISTS colores_formulario (formulario TEXT, elemento TEXT, color INTEGER)")
            Dim cmd As New OleDbCommand("SELECT elemento, color FROM colores_formulario WHERE formulario=?", conexion)
            cmd.Parameters.AddWithValue("formulario", formulario)
            Dim lector As DataTableReader = cmd.ExecuteReader()
            While lector.Read()
                _colores(CStr(lector("elemento"))) = Color.FromArgb(CInt(lector("color")))
            End While
        End Sub

        Private Function Obtener(ByVal elemento As String, ByVal porDefecto As Color) As Color
            Return If(_colores.ContainsKey(elemento), _colores(elemento), porDefecto)
        End Function

        Public Function ObtenercolorHijo() As Color
            Return Obtener("hijo", SystemColors.Control)
        End Function

        Public Function Obtenercolorletra() As Color
            Return Obtener("letra", Color.Black)
        End Function

        Public Function ObtenercolorFondoBoton() As Color
            Return Obtener("fondoBoton", Color.NavajoWhite)
        End Function

        Public Function ObtenerColor_MarcoBoton() As Color
            Return Obtener("marcoBoton", Color.Black)
        End Function

        Public Function ObtenercolorTextBox() As Color
            Return Obtener("cajaTexto", Color.White)
        End Function

        Public Function ObtenerColor_Resalto() As Color
            Return Obtener("resalto", Color.Orange)
        End Function

        Public Function ObtenerColor_Foco() As Color
            Return Obtener("foco", Color.LightYellow)
        End Function

        ''' <summary>Applies the colours stored for the form; the others stay as designed.</summary>
        Public Sub ColorearFormulario(ByVal formulario As Form)
            formulario.BackColor = Obtener("hijo", formulario.BackColor)
            ColorearControles(formulario.Controls)
        End Sub

        Private Sub ColorearControles(ByVal controles As Control.ControlCollection)
            For Each control As Control In controles
                If TypeOf control Is Button Then
                    control.BackColor = Obtener("fondoBoton", control.BackColor)
                    DirectCast(control, Button).FlatAppearance.BorderColor = Obtener("marcoBoton", DirectCast(control, Button).FlatAppearance.BorderColor)
                ElseIf TypeOf control Is TextBox Then
                    control.BackColor = Obtener("cajaTexto", control.BackColor)
                End If
                If _colores.ContainsKey("letra") Then control.ForeColor = _colores("letra")
                ColorearControles(control.Controls)
            Next
        End Sub

    End Class

    Public Class RedimensionarNet

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String)
        End Sub

        ''' <summary>The screen's working area.</summary>
        Public Sub ObtenerDimensiones(ByRef ancho As Double, ByRef alto As Double)
            ancho = Screen.PrimaryScreen.WorkingArea.Width
            alto = Screen.PrimaryScreen.WorkingArea.Height
        End Sub

        ''' <summary>Scales the form (and its controls, when escalar) from its size to the new one.</summary>
        Public Sub CambiarTamaño(ByVal formulario As Form, ByVal anchoActual As Double, ByVal altoActual As Double, ByVal ancho As Double, ByVal alto As Double, ByVal escalar As Boolean)
            If escalar Then
                formulario.Scale(New SizeF(CSng(ancho / anchoActual), CSng(alto / altoActual)))
            Else
                formulario.Size = New Size(CInt(ancho), CInt(alto))
            End If
        End Sub

    End Class

    ''' <summary>Translations are stored as (idioma, texto, traduccion).</summary>
    Public Class IdiomasNet

        Public Sub TraducirFormulario(ByVal conexion As OleDbConnection, ByVal formulario As Form)
            Dim bd As New ConexionNet(conexion)
            bd.GrabacionBD("CREATE TABLE IF NOT EXISTS traducciones (idioma TEXT, texto TEXT, traduccion TEXT)")
            Dim lector As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT pLenguaje FROM Parametros")
            If Not lector.Read() Then Exit Sub
            Dim cmd As New OleDbCommand("SELECT texto, traduccion FROM traducciones WHERE idioma=?", conexion)
            cmd.Parameters.AddWithValue("idioma", lector("pLenguaje"))
            lector = cmd.ExecuteReader()
            Dim traducciones As New Dictionary(Of String, String)
            While lector.Read()
                traducciones(CStr(lector("texto"))) = CStr(lector("traduccion"))
            End While
            Traducir(formulario, traducciones)
        End Sub

        Private Sub Traducir(ByVal control As Control, ByVal traducciones As Dictionary(Of String, String))
            If traducciones.ContainsKey(control.Text) Then control.Text = traducciones(control.Text)
            For Each hijo As Control In control.Controls
                Traducir(hijo, traducciones)
            Next
        End Sub

    End Class

    Public Class ComprobacionesNet

        ''' <summary>Digits, Back and Enter pass.</summary>
        Public Function textoSoloNumeros(ByVal tecla As Char) As Char
            Return If(Char.IsDigit(tecla) OrElse tecla = ControlChars.Back OrElse tecla = ControlChars.Cr, tecla, Chr(0))
        End Function

        ''' <summary>
        ''' Digits, Back, Enter and one decimal separator pass, and no more than decimales digits
        ''' after the separator.
        ''' </summary>
        Public Function textoNumerico(ByVal tecla As Char, ByVal caja As TextBox, ByVal decimales As Integer) As Char
            Dim separador As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim texto As String = caja.Text.Remove(caja.SelectionStart, caja.SelectionLength)
            Dim posicion As Integer = texto.IndexOf(separador)
            If tecla = separador Then Return If(posicion < 0 AndAlso decimales > 0, tecla, Chr(0))
            If Char.IsDigit(tecla) AndAlso posicion >= 0 AndAlso caja.SelectionStart > posicion AndAlso texto.Length - posicion - separador.Length >= decimales Then Return Chr(0)
            Return textoSoloNumeros(tecla)
        End Function

        Public Function textoNumericoDosDecimales(ByVal tecla As Char, ByVal caja As TextBox) As Char
            Return textoNumerico(tecla, caja, 2)
        End Function

    End Class

End Namespace
