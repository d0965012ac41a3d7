''' <summary>
''' Trabajos 2 a 5: recorrer, buscar por palabras, filtrar por familia y ampliar la foto.
''' </summary>
Public Class CatalogoTests
    Inherits Prueba

    ''' <summary>
    ''' Each test starts with the main form shown and its startup finished.
    ''' </summary>
    Public Sub New()
        Abrir()
    End Sub

    <Fact>
    Public Sub CadaPalabraDebeEstarEnCodigoDescripcionOModeloTambienDentroDeLaFamilia()
        ' The Enter keypress runs the search. Each word must appear in the code, description or
        ' model, which leaves two articles. Choosing a family then narrows that result.
        Principal.txtCoincidencia.Text = "BUJIA GOL"
        Enter(Principal.txtCoincidencia)
        Assert.Equal({"BU-1001", "CA-3001"}, Columna(Principal.DataGridView1, 1))

        Principal.cmbFamilias.SelectedItem = "BUJIAS"
        ' Pending messages are processed before the grid is read.
        Application.DoEvents()
        Assert.Equal({"BU-1001"}, Columna(Principal.DataGridView1, 1))
    End Sub

    <Fact>
    Public Sub LaFamiliaFiltraYTodasLasFabricasMuestraTodo()
        Principal.cmbFamilias.SelectedItem = "CABLES DE BUJIA"
        Application.DoEvents()
        Assert.Equal({"CA-3001", "CA-3002", "CA-3003"}, Columna(Principal.DataGridView1, 1))

        Principal.cmbFamilias.SelectedItem = "Todas las Fábricas"
        Application.DoEvents()
        ' Twelve rows is the whole catalog, the same count as at startup.
        Assert.Equal(12, Principal.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub LaFilaElegidaMuestraSuUbicacionObservacionYFotoOSinFoto()
        ' Row 3 has a photo 64 px wide. Row 4 has none, and the picture box gets a 1-pixel-wide
        ' image instead; that row is reached through KeyUp with the Down key.
        Seleccionar(Principal.DataGridView1, 3)
        Disparar(Principal.DataGridView1, "OnClick", EventArgs.Empty)
        Assert.Equal("A-01 | ROSCA 14MM", Principal.lblSelecion.Text)
        Assert.Equal(64, Principal.ptbImagen.Image.Width)

        Seleccionar(Principal.DataGridView1, 4)
        Disparar(Principal.DataGridView1, "OnKeyUp", New KeyEventArgs(Keys.Down))
        Assert.Equal("A-02 | ROSCA 14MM", Principal.lblSelecion.Text)
        Assert.Equal(1, Principal.ptbImagen.Image.Width)
    End Sub

    <Fact>
    Public Sub ElClicEnLaFotoAbreElZoomConLaMismaImagen()
        ' The zoom form must show the very same Image object, not a copy.
        Disparar(Principal.ptbImagen, "OnClick", EventArgs.Empty)

        Dim zoom = Encendido_Mimerel.My.MyProject.Forms.frmImagen
        Assert.True(zoom.Visible)
        Assert.Same(Principal.ptbImagen.Image, zoom.ptbImagen.Image)
    End Sub

    <Fact>
    Public Sub LosBotonesCambianDePanelYElPasoDelMouseCambiaSuIcono()
        Dim icono As Drawing.Image = Principal.btnCarrito.Image
        ' Moving the mouse over the button swaps its icon. Clicking it shows the orders panel and
        ' hides the catalog; the catalog button reverses that.
        Disparar(Principal.btnCarrito, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.NotSame(icono, Principal.btnCarrito.Image)
        Principal.btnCarrito.PerformClick()
        Disparar(Principal.btnCarrito, "OnMouseLeave", EventArgs.Empty)
        Assert.True(Principal.gbPedidos.Visible)
        Assert.False(Principal.gbCatalogo.Visible)

        Principal.btnCatalogo.PerformClick()
        Assert.True(Principal.gbCatalogo.Visible)
        Assert.False(Principal.gbPedidos.Visible)
        Assert.Empty(Mensajes)
    End Sub
End Class
