' Stand-ins for two COM servers that Mono does not have and CreateObject reaches by ProgId:
' Scripting.FileSystemObject, whose text file is written for real, and Excel.Application, a host
' program that is not rebuilt: a plain sheet of cells whose SaveAs writes them as tab-separated text.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")>
Public Class SistemaArchivos
    Public Function CreateTextFile(ByVal archivo As String, Optional ByVal sobrescribir As Boolean = True) As StreamWriter
        If Not sobrescribir AndAlso File.Exists(archivo) Then Throw New IOException("El archivo ya existe: " & archivo)
        Return New StreamWriter(archivo, False)
    End Function
End Class

<ProgId("Excel.Application")>
Public Class ExcelAplicacion
    Public Property Visible As Boolean
    Public Property UserControl As Boolean
    ''' <summary>
    ''' Fixed here, whereas Excel reports its installed version.
    ''' </summary>
    Public ReadOnly Property Version As String = "16.0"
    Public ReadOnly Property Workbooks As New ExcelLibros

    Public ReadOnly Property Selection As ExcelRango
        Get
            Return New ExcelRango(Nothing, 1, 1)
        End Get
    End Property

    ''' <summary>
    ''' Does nothing, whereas Excel's Quit closes the application.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class ExcelLibros
    Public Function Add() As ExcelLibro
        Return New ExcelLibro
    End Function
End Class

Public Class ExcelLibro
    Private ReadOnly _hoja As New ExcelHoja

    ''' <summary>
    ''' The index is ignored and the one sheet is returned, whereas Excel returns the sheet at that
    ''' position.
    ''' </summary>
    Public Function Worksheets(ByVal indice As Integer) As ExcelHoja
        Return _hoja
    End Function

    ''' <summary>
    ''' The format argument is ignored, whereas Excel saves in the format it names.
    ''' </summary>
    Public Sub SaveAs(ByVal archivo As String, Optional ByVal formato As Integer = 0)
        Dim lineas = _hoja.Filas.Select(Function(fila) String.Join(vbTab, fila.Select(Function(v) Convert.ToString(v))))
        File.WriteAllLines(archivo, lineas)
    End Sub

    Public Sub Close()
    End Sub
End Class

Public Class ExcelHoja
    Friend ReadOnly Filas As New List(Of List(Of Object))

    Public Function Cells(ByVal fila As Integer, ByVal columna As Integer) As ExcelRango
        Return New ExcelRango(Me, fila, columna)
    End Function

    Friend Sub Escribir(ByVal fila As Integer, ByVal columna As Integer, ByVal valor As Object)
        While Filas.Count < fila
            Filas.Add(New List(Of Object))
        End While
        While Filas(fila - 1).Count < columna
            Filas(fila - 1).Add(Nothing)
        End While
        Filas(fila - 1)(columna - 1) = valor
    End Sub
End Class

Public Class ExcelRango
    Private ReadOnly _hoja As ExcelHoja
    Private ReadOnly _fila, _columna As Integer

    Friend Sub New(ByVal hoja As ExcelHoja, ByVal fila As Integer, ByVal columna As Integer)
        _hoja = hoja
        _fila = fila
        _columna = columna
    End Sub

    ''' <summary>
    ''' A two-dimensional array fills the cells from this one on, indexed (row, column).
    ''' </summary>
    Public WriteOnly Property Value As Object
        Set(ByVal valor As Object)
            Dim tabla = TryCast(valor, Object(,))
            If tabla Is Nothing Then
                _hoja.Escribir(_fila, _columna, valor)
                Return
            End If
            For r As Integer = 0 To tabla.GetUpperBound(0)
                For c As Integer = 0 To tabla.GetUpperBound(1)
                    _hoja.Escribir(_fila + r, _columna + c, tabla(r, c))
                Next
            Next
        End Set
    End Property

    ''' <summary>
    ''' Returns this same cell, whereas Excel returns a range of the given size.
    ''' </summary>
    Public Function Resize(ByVal filas As Integer, ByVal columnas As Integer) As ExcelRango
        Return Me
    End Function

    Public Sub CopyFromRecordset(ByVal registros As ADODB.Recordset)
        Dim datos As Object(,) = registros.GetRows()
        For r As Integer = 0 To datos.GetUpperBound(1)
            For c As Integer = 0 To datos.GetUpperBound(0)
                _hoja.Escribir(_fila + r, _columna + c, datos(c, r))
            Next
        Next
    End Sub

    Public ReadOnly Property CurrentRegion As ExcelRango
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Columns As ExcelRango
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Rows As ExcelRango
        Get
            Return Me
        End Get
    End Property

    Public Sub AutoFit()
    End Sub
End Class
