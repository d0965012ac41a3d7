' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM), which Mono does not have. Connection and
' Recordset keep the members that Exportar_ADO_Excel calls and run the query through the Jet OLE DB
' stand-in of OleDbJet.vb, on the same SQLite file.
Imports System.Data.OleDb

Namespace Global.ADODB

    Public Class Connection
        Friend ReadOnly Conexion As New OleDbConnection

        Public Sub Open(ByVal cadena As String)
            Conexion.ConnectionString = cadena
            Conexion.Open()
        End Sub

        Public Sub Close()
            Conexion.Close()
        End Sub
    End Class

    Public Class Field
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal nombre As String)
            Name = nombre
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly _tabla As DataTable

        Friend Sub New(ByVal tabla As DataTable)
            _tabla = tabla
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _tabla.Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal indice As Integer) As Field
            Get
                Return New Field(_tabla.Columns(indice).ColumnName)
            End Get
        End Property
    End Class

    Public Class Recordset
        Private ReadOnly _tabla As New DataTable

        Public Sub Open(ByVal sql As String, ByVal conexion As Connection)
            Dim ds As New DataSet
            ds.Tables.Add(_tabla)
            Dim adaptador As New OleDbDataAdapter(sql, conexion.Conexion)
            adaptador.Fill(ds, _tabla.TableName)
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(_tabla)
            End Get
        End Property

        ''' <summary>
        ''' The records as an array indexed (field, record), as ADO returns them.
        ''' </summary>
        Public Function GetRows() As Object(,)
            Dim datos(_tabla.Columns.Count - 1, _tabla.Rows.Count - 1) As Object
            For r As Integer = 0 To _tabla.Rows.Count - 1
                For c As Integer = 0 To _tabla.Columns.Count - 1
                    datos(c, r) = _tabla.Rows(r)(c)
                Next
            Next
            Return datos
        End Function

        Public Sub Close()
        End Sub
    End Class
End Namespace
