''' <summary>
''' Trabajos 13 a 15: el aviso de actualización al arrancar, la actualización por FTP y la local.
''' </summary>
Public Class ActualizacionTests
    Inherits Prueba

    ''' <summary>
    ''' The file served by the FTP server that IniciarFtp starts from the work folder's ftp
    ''' directory. The update must leave a byte-identical copy at Descargado.
    ''' </summary>
    Private ReadOnly _servido As String = "ftp/ActualizacionArticulos.mdb"
    Private Const Descargado As String = Programa & "Descargas\ActualizacionArticulos.mdb"

    <Fact>
    Public Sub ElAvisoApareceSoloSiElArchivoDelServidorEsMasNuevoQueElCatalogo()
        ' With the prepared timestamps the served file is newer than the catalog, so the notice
        ' shows. After its write time is set back, a fresh start must hide the notice and raise no
        ' message.
        IniciarFtp()
        Abrir()
        Assert.True(Principal.lblAlertaUpdate.Visible)

        ' Clearing the default instance makes Abrir build a new main form, so its Load runs the
        ' update check again.
        Encendido_Mimerel.My.MyProject.Forms.frmPrincipal = Nothing
        File.SetLastWriteTime(_servido, New Date(2026, 10, 1))
        Abrir()
        Assert.False(Principal.lblAlertaUpdate.Visible)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub LaActualizacionPorFtpTraeElCatalogoNuevoYQuitaElAviso()
        IniciarFtp()
        Abrir()
        ' With the served file moved away the download fails. The single "Sí" answers the
        ' confirmation before it.
        File.Move(_servido, "ftp/otro.mdb")
        Responder("Sí")
        Principal.ActualizarBasesToolStripMenuItem.PerformClick()
        Assert.Equal("No se Pudo descargar el archivo de Actualizacion", Mensajes.Last())

        File.Move("ftp/otro.mdb", _servido)
        ' El carrito se recarga en el hilo de la ventana, el único que puede tocar sus controles.
        Dim hilos As New List(Of Integer)
        ' Records the thread of every cart data source change. The loop then waits up to 50 × 20
        ' ms = 1 s, pumping messages so a call sent back to the window's thread can run.
        AddHandler Principal.gridPedidos.DataSourceChanged, Sub() hilos.Add(Threading.Thread.CurrentThread.ManagedThreadId)
        ' Two confirmations this time, because the download succeeds.
        Responder("Sí", "Sí")
        Principal.ActualizarBasesToolStripMenuItem.PerformClick()
        For intento As Integer = 1 To 50
            If hilos.Count > 0 Then Exit For
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Next
        Assert.Equal({Threading.Thread.CurrentThread.ManagedThreadId}, hilos)
        Assert.Equal(File.ReadAllBytes(_servido), File.ReadAllBytes(Descargado))
        ' Thirteen rows show the downloaded catalog replaced the prepared one, which has twelve.
        Assert.Equal(13, Principal.DataGridView1.RowCount)
        Assert.Equal("Actualizado al  01/12/2026", Principal.lblFechaAct.Text)
        Assert.False(Principal.lblAlertaUpdate.Visible)
        Assert.Equal("¿Desea seguir adelante?...", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub LaActualizacionLocalCopiaElArchivoDescargadoSobreElCatalogo()
        Abrir()
        Principal.ActualizarDatosLocalToolStripMenuItem.PerformClick()
        Assert.Equal("No se encontro en Archivo a actualizar", Mensajes.Last())

        File.Copy(_servido, Descargado)
        Principal.ActualizarDatosLocalToolStripMenuItem.PerformClick()
        Assert.Equal("Actualizacion Realizada con Exito", Mensajes.Last())
        Assert.Equal(13, Principal.DataGridView1.RowCount)
    End Sub
End Class
