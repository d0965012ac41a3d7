''' <summary>
''' Trabajo 16: Ver > Pedidos Enviados, Acerca de y Salir.
''' </summary>
Public Class MenuTests
    Inherits Prueba

    <Fact>
    Public Sub VerAcercaDeYSalir()
        Abrir()
        Principal.PedidosEnviadosToolStripMenuItem.PerformClick()
        Principal.WwwlorsavelcomarToolStripMenuItem1.PerformClick()
        Assert.Empty(Mensajes)
        ' Both targets go to unwaited xdg-open processes, so their order in abiertos.txt can vary;
        ' both sides are sorted.
        Assert.Equal({Path.GetFullPath(Programa & "pedidos\"), "http://www.vendor.example"}.OrderBy(Function(a) a), Abiertos().OrderBy(Function(a) a))

        ' "Sí" answers the exit confirmation, after which the main window is no longer visible.
        Responder("Sí")
        Principal.btnSalirSistema.PerformClick()
        Assert.Equal("¿Está de acuerdo?", Mensajes.Single())
        Assert.False(Principal.Visible)
    End Sub
End Class
