''' <summary>
''' Trabajos 11 y 12: los artículos a TXT (columnas fijas) y a Excel (por ADODB).
''' </summary>
Public Class ExportarTests
    Inherits Prueba

    Public Sub New()
        Abrir()
    End Sub

    <Fact>
    Public Sub ElTxtTieneUnaLineaPorArticuloEnColumnasFijasConLosNulosEnCero()
        ' "Sí" answers the question asked before the export; it stays the only message.
        Responder("Sí")
        Principal.btnTXT.PerformClick()

        Dim lineas As String() = File.ReadAllLines(Programa & "Descargas\lista_txt.txt")
        Assert.Equal(12, lineas.Length)
        Assert.Equal("BU-1003".PadRight(12) & "BUJIA COMUN".PadRight(42) & "0".PadRight(42) & "FIAT 128".PadRight(42) & "450,5", lineas(5))
        Assert.Single(Mensajes)
    End Sub

    <Fact>
    Public Sub ElExcelTieneLosNombresDeCampoYUnaFilaPorArticulo()
        Principal.btnExcel.PerformClick()

        ' The .xls is read as tab-separated text: one header line with the field names plus 12
        ' articles gives 13 lines.
        Dim lineas As String() = File.ReadAllLines(Directory.GetFiles(".", Programa & "Descargas\Articulos*.xls").Single())
        Assert.Equal(13, lineas.Length)
        Assert.Equal(String.Join(vbTab, "Código", "Descripcion", "Modelo", "Observacion", "PreciodeLista"), lineas(0))
        Assert.Equal(String.Join(vbTab, "BO-2001", "BOBINA DE ENCENDIDO", "GOL 1.6", "CON CABLE", "18000"), lineas(1))
        Assert.Empty(Mensajes)
    End Sub
End Class
