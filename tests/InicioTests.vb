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
        ' Sin usuario guardado se abre el formulario de datos del usuario.
        Assert.True(Encendido_Mimerel.My.MyProject.Forms.frmDatosUsuario.Visible)
        Assert.Empty(Mensajes)
    End Sub
End Class
