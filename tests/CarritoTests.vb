''' <summary>
''' Trabajos 6 a 9: agregar al carrito, cambiar cantidades, borrar, vaciar, pasar a PDF y enviar el pedido.
''' </summary>
Public Class CarritoTests
    Inherits Prueba

    ''' <summary>
    ''' Answers are queued before the double click, because the dialogs open inside it. The quantity
    ''' goes first, since Contestar dequeues in order; extra answers such as the "Sí" confirming a
    ''' replacement follow.
    ''' </summary>
    Private Sub Agregar(ByVal fila As Integer, ByVal cantidad As String, ParamArray respuestas As String())
        Responder(cantidad)
        Responder(respuestas)
        Seleccionar(Principal.DataGridView1, fila)
        Disparar(Principal.DataGridView1, "OnDoubleClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ElMismoArticuloDosVecesQuedaEnUnaFilaConLaNuevaCantidad()
        Abrir()
        Agregar(3, "2")
        Assert.Equal({"2"}, Columna(Principal.gridPedidos, 6))

        ' The second add of the same row asks to replace it. The total follows the new quantity: 5
        ' × 1000 = 5000.
        Agregar(3, "5", "Sí")
        Assert.Equal({"BU-1001"}, Columna(Principal.gridPedidos, 1))
        Assert.Equal({"5"}, Columna(Principal.gridPedidos, 6))
        Assert.Equal({"5000"}, Columna(Principal.gridPedidos, 7))
        Assert.Equal("Total General: 5000", Principal.lblTotal.Text)

        ' A non-numeric quantity is rejected with a message, and the cart keeps its previous
        ' quantity.
        Agregar(3, "dos")
        Assert.Equal("Debe ingresar valores numericos", Mensajes.Last())
        Assert.Equal({"5"}, Columna(Principal.gridPedidos, 6))
    End Sub

    <Fact>
    Public Sub CambiarLaCantidadEnElCarritoRecalculaElTotal()
        Abrir()
        Agregar(5, "1")
        Principal.btnCarrito.PerformClick()
        ' A confirmation and then the new quantity. Three units give 1351,5, so 450,5 each,
        ' written with the decimal comma.
        Responder("Sí", "3")
        Disparar(Principal.gridPedidos, "OnDoubleClick", EventArgs.Empty)

        Assert.Equal({"3"}, Columna(Principal.gridPedidos, 6))
        Assert.Equal({"1351,5"}, Columna(Principal.gridPedidos, 7))
    End Sub

    <Fact>
    Public Sub BorrarUnItemYVaciarElCarrito()
        Abrir()
        Agregar(3, "1")
        Agregar(6, "2")
        Principal.btnCarrito.PerformClick()
        Seleccionar(Principal.gridPedidos, 0)
        ' The click makes row 0 (BU-1001) the chosen item, and "Sí" confirms its removal, so only
        ' CA-3001 remains.
        Disparar(Principal.gridPedidos, "OnClick", EventArgs.Empty)
        Responder("Sí")
        Principal.btnEliminarItem.PerformClick()
        Assert.Equal({"CA-3001"}, Columna(Principal.gridPedidos, 1))

        Responder("Sí")
        Principal.btnVaciarCarro.PerformClick()
        Assert.Equal(0, Principal.gridPedidos.RowCount)
        ' Emptying an already empty cart asks nothing and only reports that there are no records.
        Principal.btnVaciarCarro.PerformClick()
        Assert.Equal("No hay registros", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub ElPdfDelCarritoTieneLasFilasSinNroNiObservacion()
        Abrir()
        Agregar(3, "2")
        Agregar(6, "1")
        Principal.btnCarrito.PerformClick()
        Principal.btnExportarCarro.PerformClick()

        ' Exactly one exported PDF is expected. Its full path must be the only target handed to
        ' xdg-open.
        Dim pdf As String = Directory.GetFiles(".", Programa & "pedidos\Preimpreso *.pdf").Single()
        Dim texto As String = TextoDelPdf(pdf)
        Assert.Contains("Reporte de Pedido", texto)
        Assert.Contains("BU-1001", texto)
        Assert.Contains("CA-3001", texto)
        Assert.DoesNotContain("Observacion", texto)
        Assert.Empty(Mensajes)
        Assert.Equal({Path.GetFullPath(pdf)}, Abiertos())
    End Sub

    <Fact>
    Public Sub EnviarElPedidoLoMandaConElPdfAlProveedorYAlClienteYVaciaElCarrito()
        ' The user row is inserted before Abrir so that startup reads it; its e-mail is the
        ' customer recipient.
        Consultar(Usuario, "INSERT INTO USUARIO VALUES ('1001', '30712345678', 'compras@taller.example', '30')")
        ' The SMTP server stores each received message as a file in correo/new.
        IniciarCorreo()
        Abrir()
        Agregar(3, "2")
        Principal.btnCarrito.PerformClick()
        Principal.btnPedirCarro.PerformClick()
        Assert.Empty(Mensajes)

        Dim correo As String = File.ReadAllText(Directory.GetFiles("correo/new").Single())
        ' One message whose To header lists the supplier first and then the customer.
        Assert.Matches("To: .*ventas@proveedor\.example.*compras@taller\.example", correo)
        Assert.Matches("filename=.*Remito 1001 .*\.pdf", correo)
        Assert.Equal(0, Principal.gridPedidos.RowCount)
        Assert.Empty(Mensajes)

        ' Una dirección del cliente que no es válida queda fuera.
        Encendido_Mimerel.Modulo.US_EMAIL = "compras@taller"
        Agregar(3, "1")
        Principal.btnPedirCarro.PerformClick()
        ' Single with c <> correo picks the one new message beside the first.
        Dim segundo As String = Directory.GetFiles("correo/new").Select(Function(f) File.ReadAllText(f)).Single(Function(c) c <> correo)
        Assert.DoesNotContain("compras@taller", segundo)
    End Sub

    Private Shared Function TextoDelPdf(ByVal pdf As String) As String
        ' pdftotext writes the text to standard output when given "-". The output is read to its
        ' end before WaitForExit, so a full pipe cannot block the child process.
        Dim proceso = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "'" & pdf & "' -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim texto As String = proceso.StandardOutput.ReadToEnd()
        proceso.WaitForExit()
        Return texto
    End Function
End Class
