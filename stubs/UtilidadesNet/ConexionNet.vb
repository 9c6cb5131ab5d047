' Stand-in for UtilidadesNet.ConexionNet, the maker's data access library, which can't be had.
' It runs the program's SQL on the OleDb stand-in (SQLite). terminal, enviado and the trailing
' optional arguments are the real library's bookkeeping for a central server that this stand-in
' doesn't have; they are taken and left unused.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Globalization

Namespace Global.UtilidadesNet

    Public Class ConexionNet

        Public _conexion As OleDbConnection

        Public Sub New(ByVal conexion As OleDbConnection)
            _conexion = conexion
        End Sub

        ''' <summary>
        ''' Opens the main database: the file that the "BaseDatos" setting of the .config names,
        ''' relative to the exe's folder, or datos\CajaEntradas.accdb there when it names none.
        ''' </summary>
        Public Shared Function AbrirConexion() As ConexionNet
            Dim fichero As String = If(ConfigurationManager.AppSettings("BaseDatos"), "datos\CajaEntradas.accdb")
            Dim conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & IO.Path.Combine(Application.StartupPath, fichero))
            conexion.Open()
            Return New ConexionNet(conexion)
        End Function

        Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
            Return New OleDbCommand(sql, _conexion).ExecuteReader()
        End Function

        Public Function GrabacionBD(ByVal sql As String) As Integer
            Return New OleDbCommand(sql, _conexion).ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' valores is a whole INSERT; or the VALUES list when tabla is "INSERT INTO t (columnas)";
        ''' or "VALUES(...)"; or column=value pairs (see Pares).
        ''' </summary>
        Public Function Insert_BD_Local(ByVal tabla As String, ByVal valores As String, ByVal terminal As String, ByVal enviado As Boolean, Optional ByVal extra As String = "") As Integer
            Dim sql As String = valores.Trim()
            If tabla.Trim().StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) Then
                sql = tabla & " VALUES (" & valores & ")"
            ElseIf sql.StartsWith("VALUES", StringComparison.OrdinalIgnoreCase) Then
                sql = "INSERT INTO " & tabla & " " & sql
            ElseIf Not sql.StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) Then
                Dim lista As List(Of KeyValuePair(Of String, String)) = Pares(valores)
                sql = "INSERT INTO " & tabla & " (" & String.Join(", ", lista.Select(Function(p) p.Key)) & ") VALUES (" & String.Join(", ", lista.Select(Function(p) p.Value)) & ")"
            End If
            Return GrabacionBD(sql)
        End Function

        ''' <summary>
        ''' UPDATE tabla SET the column=value pairs, WHERE donde when one is given ("where" at its
        ''' start is optional); a bare name in donde names the table instead. valores made of
        ''' "Update ... Set ...;" statements runs each of them with donde appended.
        ''' </summary>
        Public Function Update_BD_Local(ByVal tabla As String, ByVal valores As String, ByVal terminal As String, ByVal enviado As Boolean, ByVal donde As String, Optional ByVal extra1 As Boolean = False, Optional ByVal extra2 As String = "", Optional ByVal extra3 As String = "", Optional ByVal extra4 As String = "", Optional ByVal extra5 As Long = -1) As Integer
            donde = donde.Trim()
            If Text.RegularExpressions.Regex.IsMatch(donde, "^\w+$") Then
                tabla = donde
                donde = ""
            ElseIf donde <> "" AndAlso Not donde.StartsWith("where", StringComparison.OrdinalIgnoreCase) Then
                donde = "WHERE " & donde
            End If
            If Not valores.TrimStart().StartsWith("Update", StringComparison.OrdinalIgnoreCase) Then
                Return GrabacionBD("UPDATE " & tabla & " SET " & String.Join(", ", Pares(valores).Select(Function(p) p.Key & "=" & p.Value)) & " " & donde)
            End If
            Dim filas As Integer = 0
            For Each sentencia As String In Trocear(valores, ";"c)
                filas += GrabacionBD(sentencia & " " & donde)
            Next
            Return filas
        End Function

        ''' <summary>
        ''' column=value pairs split by ',' or by ';' (a trailing separator is allowed). With ','
        ''' the values come as SQL; with ';' they come bare and are quoted unless numeric.
        ''' </summary>
        Private Shared Function Pares(ByVal valores As String) As List(Of KeyValuePair(Of String, String))
            Dim trozos As List(Of String) = Trocear(valores, ";"c)
            Dim desnudos As Boolean = trozos.Count > 1 OrElse valores.TrimEnd().EndsWith(";")
            If Not desnudos Then trozos = Trocear(valores, ","c)
            Dim lista As New List(Of KeyValuePair(Of String, String))
            For Each trozo As String In trozos
                Dim igual As Integer = trozo.IndexOf("="c)
                If igual < 0 Then Throw New ArgumentException("Se esperaba columna=valor: " & trozo)
                Dim valor As String = trozo.Substring(igual + 1).Trim()
                If desnudos AndAlso Not Double.TryParse(valor, NumberStyles.Float, CultureInfo.InvariantCulture, Nothing) Then valor = "'" & valor.Replace("'", "''") & "'"
                lista.Add(New KeyValuePair(Of String, String)(trozo.Substring(0, igual).Trim(), valor))
            Next
            Return lista
        End Function

        ''' <summary>The non-empty pieces between the separators that stand outside quotes.</summary>
        Private Shared Function Trocear(ByVal texto As String, ByVal separador As Char) As List(Of String)
            Dim trozos As New List(Of String)
            Dim inicio As Integer = 0
            Dim enComillas As Boolean = False
            For i As Integer = 0 To texto.Length
                If i < texto.Length AndAlso texto(i) = "'"c Then enComillas = Not enComillas
                If i = texto.Length OrElse (texto(i) = separador AndAlso Not enComillas) Then
                    If texto.Substring(inicio, i - inicio).Trim() <> "" Then trozos.Add(texto.Substring(inicio, i - inicio).Trim())
                    inicio = i + 1
                End If
            Next
            Return trozos
        End Function

    End Class

End Namespace
