''' <summary>
''' Trabajo 1: el arranque lee Config.ini, el usuario, el catálogo, las familias, el carrito y la fecha.
''' </summary>
Public Class InicioTests
    Inherits Prueba

    <Fact>
    Public Sub AlAbrirMuestraElCatalogoLasFamiliasYLaFecha()
        Abrir()

        Assert.Equal(12, Principal.DataGridView1.RowCount)
        Assert.Equal({"Todas las Fábricas", "BOBINAS", "BUJIAS", "CABLES DE BUJIA", "DISTRIBUIDORES"}, Principal.cmbFamilias.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
        Assert.Equal("Actualizado al  02/11/2026", Principal.lblFechaAct.Text)
        Assert.Equal(0, Principal.gridPedidos.RowCount)
        ' Sin servidor FTP no hay aviso de actualización ni error.
        Assert.False(Principal.lblAlertaUpdate.Visible)
        ' Sin usuario guardado se abre el formulario de datos del usuario.
        Assert.True(Encendido_Mimerel.My.MyProject.Forms.frmDatosUsuario.Visible)
        Assert.Empty(Mensajes)
    End Sub
End Class

''' <summary>
''' Sin Config.ini avisa y abre igual; un catálogo que falta no se crea al conectarse (como Jet).
''' </summary>
Public Class InicioSinArchivosTests
    Inherits Prueba

    <Fact>
    Public Sub SinConfigAvisaYLaVentanaAbre()
        File.Delete(Base & "Config.ini")
        Abrir()

        Assert.StartsWith("No se encuentra el archivo de Configuración.", Mensajes(0))
        Assert.True(Principal.Visible)
    End Sub

    <Fact>
    Public Sub UnCatalogoQueFaltaNoSeCrea()
        File.Delete(Catalogo)
        Abrir()

        Assert.Contains("No se pudo encontrar el archivo", Mensajes.Single())
        Assert.False(File.Exists(Catalogo))
    End Sub
End Class
