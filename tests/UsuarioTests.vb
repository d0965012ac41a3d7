''' <summary>
''' Trabajos 10 y 17: datos del usuario contra clientes, recálculo de precios y márgenes por familia.
''' </summary>
Public Class UsuarioTests
    Inherits Prueba

    ''' <summary>
    ''' The default user-data form, which startup shows when no user is stored.
    ''' </summary>
    Private ReadOnly Property Datos As Encendido_Mimerel.frmDatosUsuario
        Get
            Return Encendido_Mimerel.My.MyProject.Forms.frmDatosUsuario
        End Get
    End Property

    ''' <summary>
    ''' Setting the text alone validates nothing; the Enter keypress runs the check.
    ''' </summary>
    Private Sub Escribir(ByVal caja As TextBox, ByVal texto As String)
        caja.Text = texto
        Enter(caja)
    End Sub

    ''' <summary>
    ''' E-mail and margin are set without Enter. Validating the code and CUIT is what enables those
    ''' fields.
    ''' </summary>
    Private Sub Identificarse()
        Escribir(Datos.txtCodCliente, "1001")
        Escribir(Datos.txtCuitCliente, "30712345678")
        Datos.txtEmail.Text = "compras@taller.example"
        Datos.txtBenef.Text = "30"
    End Sub

    <Fact>
    Public Sub UnCodigoDesconocidoYUnCuitAjenoSonRechazados()
        Abrir()
        Escribir(Datos.txtCodCliente, "9999")
        ' An unknown code turns the box dark red and keeps the CUIT disabled. A known code shows
        ' the client's name and enables the CUIT.
        Assert.Equal(Drawing.Color.DarkRed, Datos.txtCodCliente.BackColor)
        Assert.False(Datos.txtCuitCliente.Enabled)

        Escribir(Datos.txtCodCliente, "1001")
        Assert.Equal("REPUESTOS DEL SUR SRL", Datos.lblUsuario.Text)
        Assert.True(Datos.txtCuitCliente.Enabled)
        Escribir(Datos.txtCuitCliente, "30798765432")
        ' A CUIT that belongs to another client is marked dark red, and saving stays disabled.
        Assert.Equal(Drawing.Color.DarkRed, Datos.txtCuitCliente.BackColor)
        Assert.False(Datos.btnGrabar.Enabled)

        Escribir(Datos.txtCuitCliente, "30712345678")
        Assert.True(Datos.btnGrabar.Enabled)

        ' Un código cambiado por otro desconocido vuelve a cerrar la grabación.
        Escribir(Datos.txtCodCliente, "9999")
        Assert.False(Datos.btnGrabar.Enabled)
        Assert.False(Datos.txtBenef.Enabled)
    End Sub

    <Fact>
    Public Sub GrabarDosVecesDejaUnSoloUsuario()
        Abrir()
        Identificarse()
        ' The second save changes only the e-mail. The user table must keep a single row holding
        ' the latest value.
        Datos.btnGrabar.PerformClick()
        Datos.txtEmail.Text = "otra@taller.example"
        Datos.btnGrabar.PerformClick()

        Dim filas = Consultar(Usuario, "SELECT US_CODI, US_MAIL FROM USUARIO").Rows
        Assert.Equal(1, filas.Count)
        Assert.Equal("otra@taller.example", filas(0)("US_MAIL"))
    End Sub

    <Fact>
    Public Sub AlSalirDespuesDeGrabarSeRecalculanLosPrecios()
        Abrir()
        Identificarse()
        Datos.btnGrabar.PerformClick()
        ' Leaving after a save recalculates the catalog prices. Columns 4 to 7 are the cost with
        ' surcharge, the family discount, the net cost and the sale price.
        Datos.btnSalir.PerformClick()
        Application.DoEvents()

        ' BU-1001, familia con 10 % de descuento: 1000 + 5 % de recargo = 1050; - 10 % = 945; + 30 % = 1228,5.
        ' CA-3001, familia sin descuento: 9800 + 5 % = 10290; + 30 % = 13377.
        Dim fila = Function(codigo As String) Principal.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(f) f.Cells(1).Value.ToString() = codigo)
        Assert.Equal({1050.0, 10.0, 945.0, 1228.5}, {4, 5, 6, 7}.Select(Function(c) CDbl(fila("BU-1001").Cells(c).Value)))
        Assert.Equal({10290.0, 0.0, 10290.0, 13377.0}, {4, 5, 6, 7}.Select(Function(c) CDbl(fila("CA-3001").Cells(c).Value)))

        ' Otro cliente, sin recargo ni descuentos: el costo vuelve al precio de lista nuevo.
        Datos.Show()
        Escribir(Datos.txtCodCliente, "1002")
        Escribir(Datos.txtCuitCliente, "30798765432")
        Datos.btnGrabar.PerformClick()
        Datos.btnSalir.PerformClick()
        Application.DoEvents()
        ' Client 1002 has no surcharge or discount, yet the sale price is still 1000 × 1,30 =
        ' 1300.
        Assert.Equal({1000.0, 0.0, 1000.0, 1300.0}, {4, 5, 6, 7}.Select(Function(c) CDbl(fila("BU-1001").Cells(c).Value)))
    End Sub

    <Fact>
    Public Sub UnRecalculoDePreciosQueFallaMuestraSuCausa()
        Abrir()
        Identificarse()
        Datos.btnGrabar.PerformClick()
        ' With the catalog gone, the recalculation on exit fails, and the error text reaches the
        ' message shown.
        File.Delete(Catalogo)
        Datos.btnSalir.PerformClick()
        Assert.Contains("No se pudo encontrar el archivo", Mensajes.Last())
    End Sub

    <Fact>
    Public Sub LasFamiliasSeCopianConservandoLoGuardadoYLaGrillaSeGraba()
        ' Family 10 is stored with a margin of 25 and VAT of 21 before the form opens. Opening it
        ' copies families 10 to 40 from the catalog, keeps 10's values and gives the new ones 0.
        Consultar(Usuario, "INSERT INTO FAMILIAS VALUES (10, 'BUJIAS', '25', '21')")
        Abrir()
        Dim familias = Encendido_Mimerel.My.MyProject.Forms.frmConfFamilia
        familias.Show()
        Application.DoEvents()
        Assert.Equal({"10 25 21", "20 0 0", "30 0 0", "40 0 0"}, Consultar(Usuario, "SELECT FACODI || ' ' || FABEN1 || ' ' || FAIVA AS f FROM FAMILIAS ORDER BY FACODI").Rows.Cast(Of DataRow)().Select(Function(f) f("f").ToString()))

        ' Grid columns are family name, margin and VAT; CABLES DE BUJIA is stored as family 30.
        Dim cables = familias.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(f) "CABLES DE BUJIA".Equals(f.Cells(0).Value))
        cables.Cells(1).Value = "12"
        cables.Cells(2).Value = "10,5"
        familias.btnGrabar.PerformClick()
        Assert.Equal("12 10,5", Consultar(Usuario, "SELECT FABEN1 || ' ' || FAIVA AS f FROM FAMILIAS WHERE FACODI = 30").Rows(0)("f"))

        ' The check box applies one general value to every family, and a non-numeric margin is
        ' rejected.
        familias.CheckBox1.Checked = True
        familias.txtbgral.Text = "mucho"
        familias.btnGrabar.PerformClick()
        Assert.Equal("El beneficio debe ser numerico", Mensajes.Last())

        ' La carga general con coma decimal, como la grilla.
        familias.txtbgral.Text = "10,5"
        familias.txtiva.Text = "21"
        familias.btnGrabar.PerformClick()
        ' DISTINCT returning one combination shows that every family received 10,5 and 21.
        Assert.Equal({"10,5 21"}, Consultar(Usuario, "SELECT DISTINCT FABEN1 || ' ' || FAIVA AS f FROM FAMILIAS").Rows.Cast(Of DataRow)().Select(Function(f) f("f").ToString()))
    End Sub
End Class
