' Stand-in for System.Data.OleDb: Mono's OleDb provider throws NotImplementedException and the
' Access (ACE) provider is a Windows DLL. The file named by "Data Source" (backslashes read as '/')
' is a SQLite database opened through Mono.Data.Sqlite; a missing file is created from the .sql
' file of the same name beside it. SQLite is given isnull(a, b) and GETDATE(), which the program's
' SQL uses and SQLite lacks, and a leading SELECT TOP n / TOP(n) is run as SQLite's LIMIT n.
' Commands take "?" parameters in order.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(FechaActual))
        End Sub

        Public Sub New()
            ConnectionString = ""
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The file named by "Data Source=" in the connection string.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Dim m As Match = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
                Return If(m.Success, m.Groups(1).Value.Trim().Replace("\", "/"), "")
            End Get
        End Property

        Public ReadOnly Property Database As String
            Get
                Return Path.GetFileNameWithoutExtension(DataSource)
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, Sqlite.State)
            End Get
        End Property

        Public Sub Open()
            Dim fichero As String = DataSource
            Dim nuevo As Boolean = Not File.Exists(fichero)
            If nuevo Then SqliteConnection.CreateFile(fichero)
            Sqlite = New SqliteConnection("Data Source=" & fichero)
            Sqlite.Open()
            Dim esquema As String = Path.ChangeExtension(fichero, ".sql")
            If nuevo AndAlso File.Exists(esquema) Then
                Using cmd As New SqliteCommand(File.ReadAllText(esquema), Sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        <SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Friend Class FechaActual
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
            End Function
        End Class
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(ByVal nombre As String, ByVal valor As Object)
            Add(valor)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
            CommandText = sql
            Connection = conexion
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Preparar()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Preparar()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>Reads every row at once, so the reader needs no open command behind it.</summary>
        Public Function ExecuteReader() As DataTableReader
            Dim tabla As New DataTable
            Using cmd As SqliteCommand = Preparar(), lector As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To lector.FieldCount - 1
                    tabla.Columns.Add(lector.GetName(i), GetType(Object))
                Next
                Dim valores(lector.FieldCount - 1) As Object
                While lector.Read()
                    lector.GetValues(valores)
                    tabla.Rows.Add(valores)
                End While
            End Using
            Return tabla.CreateDataReader()
        End Function

        ''' <summary>An empty command is refused, as the real provider refuses it.</summary>
        Private Function Preparar() As SqliteCommand
            If String.IsNullOrWhiteSpace(CommandText) Then Throw New InvalidOperationException("CommandText property has not been initialized")
            If Connection.State <> ConnectionState.Open Then Connection.Open()
            Dim sql As String = Regex.Replace(CommandText, "\bisnull\s*\(", "ifnull(", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "^\s*SELECT\s+TOP\s*\(?\s*(\d+)\s*\)?\s+(.*)$", "SELECT $2 LIMIT $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For Each valor As Object In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = valor})
            Next
            Return cmd
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
