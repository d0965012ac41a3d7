' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0): Mono has no System.Data.OleDb and
' Jet is not to be had here. These classes keep the names and the members that the program calls and
' run its SQL on SQLite files through Mono.Data.Sqlite, translating the Jet dialect that SQLite lacks.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private _sqlite As SqliteConnection

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                If _sqlite Is Nothing Then Return ConnectionState.Closed
                Return _sqlite.State
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        ''' <summary>
        ''' Like Jet, a database file that does not exist is not created: the open fails.
        ''' </summary>
        Public Sub Open()
            Dim archivo As String = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            If Not File.Exists(archivo) Then Throw New FileNotFoundException("No se pudo encontrar el archivo '" & archivo & "'.", archivo)
            _sqlite = New SqliteConnection("Data Source=" & Path.GetFullPath(archivo))
            _sqlite.Open()
        End Sub

        Public Sub Close()
            If _sqlite IsNot Nothing Then _sqlite.Dispose()
            _sqlite = Nothing
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Valores As New List(Of Object)

        ''' <summary>
        ''' As with Jet, the name is ignored: each ? takes the next value in order.
        ''' </summary>
        Public Sub AddWithValue(ByVal nombre As String, ByVal valor As Object)
            If TypeOf valor Is Decimal Then valor = Convert.ToDouble(valor)
            Valores.Add(valor)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandType As CommandType
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
            CommandText = sql
            Connection = conexion
        End Sub

        ''' <summary>
        ''' Rewrites what the program's Jet SQL uses and SQLite does not have: the &amp; that joins
        ''' text, TOP n, UPDATE with INNER JOIN, isnull(x), mid(s,i,n) and format(x,'Fixed').
        ''' </summary>
        Friend Shared Function TraducirJet(ByVal sql As String) As String
            sql = Regex.Replace(sql, "('[^']*')|&", Function(m) If(m.Groups(1).Success, m.Value, "||"))
            Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If top.Success Then sql = "select " & top.Groups(2).Value & " limit " & top.Groups(1).Value
            Dim junta As Match = Regex.Match(sql, "^\s*update\s+(\w+)\s+as\s+(\w+)\s+inner\s+join\s+(\w+\s+as\s+\w+)\s+on\s+(.+?)\s+set\s+(.+?)\s+where\s+(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If junta.Success Then
                Dim asignaciones As String = Regex.Replace(junta.Groups(5).Value, "(^|,)\s*" & junta.Groups(2).Value & "\.", "$1", RegexOptions.IgnoreCase)
                sql = "update " & junta.Groups(1).Value & " as " & junta.Groups(2).Value & " set " & asignaciones & _
                      " from " & junta.Groups(3).Value & " where (" & junta.Groups(4).Value & ") and (" & junta.Groups(6).Value & ")"
            End If
            sql = Regex.Replace(sql, "\bisnull\s*\(", "'null'=typeof(", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bmid\s*\(", "substr(", RegexOptions.IgnoreCase)
            Return Regex.Replace(sql, "\bformat\s*\((.*?),\s*'Fixed'\s*\)", "round($1,2)", RegexOptions.IgnoreCase)
        End Function

        Friend Function Preparar() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            cmd.CommandText = TraducirJet(CommandText)
            For Each valor As Object In Parameters.Valores
                cmd.Parameters.Add(New SqliteParameter With {.Value = valor})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Preparar().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Preparar()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _lector As SqliteDataReader

        Friend Sub New(ByVal lector As SqliteDataReader)
            _lector = lector
        End Sub

        Public Function Read() As Boolean
            Return _lector.Read()
        End Function

        ''' <summary>
        ''' Columns are found by name regardless of case, as Jet does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal nombre As String) As Object
            Get
                For i As Integer = 0 To _lector.FieldCount - 1
                    If String.Equals(_lector.GetName(i), nombre, StringComparison.OrdinalIgnoreCase) Then Return Item(i)
                Next
                Throw New IndexOutOfRangeException(nombre)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal indice As Integer) As Object
            Get
                Return _lector.GetValue(indice)
            End Get
        End Property

        Public Sub Close()
            _lector.Close()
        End Sub

        ''' <summary>
        ''' Reads every row into a table. A column whose values all share one type takes that type,
        ''' so the grids show numbers as numbers; mixed integers and reals become Double.
        ''' </summary>
        Friend Sub Llenar(ByVal tabla As DataTable)
            Dim filas As New List(Of Object())
            While _lector.Read()
                Dim valores(_lector.FieldCount - 1) As Object
                _lector.GetValues(valores)
                filas.Add(valores)
            End While
            For columna As Integer = 0 To _lector.FieldCount - 1
                Dim i As Integer = columna
                Dim tipos = filas.Select(Function(f) f(i)).Where(Function(v) Not IsDBNull(v)).Select(Function(v) v.GetType()).Distinct().ToList()
                Dim tipo As Type = GetType(Object)
                If tipos.Count = 1 Then
                    tipo = tipos(0)
                ElseIf tipos.Count = 0 Then
                    tipo = GetType(String)
                ElseIf tipos.All(Function(t) t Is GetType(Long) OrElse t Is GetType(Double)) Then
                    tipo = GetType(Double)
                End If
                tabla.Columns.Add(_lector.GetName(i), tipo)
            Next
            For Each valores As Object() In filas
                tabla.Rows.Add(valores)
            Next
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, conexion)
        End Sub

        ''' <summary>
        ''' Opens the connection when it is closed and leaves it as it found it, as ADO.NET does.
        ''' </summary>
        Public Function Fill(ByVal ds As DataSet, Optional ByVal tabla As String = "Table") As Integer
            Dim conexion As OleDbConnection = SelectCommand.Connection
            Dim abrir As Boolean = conexion.State <> ConnectionState.Open
            If abrir Then conexion.Open()
            Try
                Dim destino As DataTable = If(ds.Tables.Contains(tabla), ds.Tables(tabla), ds.Tables.Add(tabla))
                SelectCommand.ExecuteReader().Llenar(destino)
                Return destino.Rows.Count
            Finally
                If abrir Then conexion.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
