Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnActualizarP = New System.Windows.Forms.Button()
        Me.btnCatalogo = New System.Windows.Forms.Button()
        Me.btnUsuario = New System.Windows.Forms.Button()
        Me.btnSalirSistema = New System.Windows.Forms.Button()
        Me.btnCarrito = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnTXT = New System.Windows.Forms.Button()
        Me.btnmulti = New System.Windows.Forms.Button()
        Me.btnEliminarItem = New System.Windows.Forms.Button()
        Me.btnPedirCarro = New System.Windows.Forms.Button()
        Me.btnExportarCarro = New System.Windows.Forms.Button()
        Me.btnVaciarCarro = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.WwwlorsavelcomarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WwwlorsavelcomarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidosEnviadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfPorFamiliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescPorMarcaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarDatosLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarBasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblFechaAct = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbCatalogo = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmsjupdateprecio = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ptbImagen = New System.Windows.Forms.PictureBox()
        Me.btnDescargaimg = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.txtCoincidencia = New System.Windows.Forms.TextBox()
        Me.cmbFamilias = New System.Windows.Forms.ComboBox()
        Me.lblSelecion = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCodigoSelec = New System.Windows.Forms.Label()
        Me.lblPP = New System.Windows.Forms.Label()
        Me.txtSugerido = New System.Windows.Forms.TextBox()
        Me.txtBeneficio = New System.Windows.Forms.TextBox()
        Me.txtPreciopublico = New System.Windows.Forms.TextBox()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblPC = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.lblD3 = New System.Windows.Forms.Label()
        Me.txtDescuento3 = New System.Windows.Forms.TextBox()
        Me.txtDescuento2 = New System.Windows.Forms.TextBox()
        Me.txtDescuento1 = New System.Windows.Forms.TextBox()
        Me.txtPreciolista = New System.Windows.Forms.TextBox()
        Me.lblD2 = New System.Windows.Forms.Label()
        Me.lblD1 = New System.Windows.Forms.Label()
        Me.lblPL = New System.Windows.Forms.Label()
        Me.gbPedidos = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.gridPedidos = New System.Windows.Forms.DataGridView()
        Me.lblAlertaUpdate = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.gbCatalogo.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbPedidos.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnActualizarP
        '
        Me.btnActualizarP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnActualizarP.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizarP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnActualizarP.Image = My.Resources.Resources.ActualizadorPrecio
        Me.btnActualizarP.Location = New System.Drawing.Point(3, 492)
        Me.btnActualizarP.Name = "btnActualizarP"
        Me.btnActualizarP.Size = New System.Drawing.Size(55, 56)
        Me.btnActualizarP.TabIndex = 154
        Me.btnActualizarP.Tag = ""
        Me.btnActualizarP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnActualizarP, "Actualizar Precios")
        Me.btnActualizarP.UseVisualStyleBackColor = True
        Me.btnActualizarP.Visible = False
        '
        'btnCatalogo
        '
        Me.btnCatalogo.BackColor = System.Drawing.Color.White
        Me.btnCatalogo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCatalogo.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCatalogo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnCatalogo.Image = My.Resources.Resources._1_PantallaPrinc_BG
        Me.btnCatalogo.Location = New System.Drawing.Point(3, 152)
        Me.btnCatalogo.Name = "btnCatalogo"
        Me.btnCatalogo.Size = New System.Drawing.Size(55, 56)
        Me.btnCatalogo.TabIndex = 148
        Me.btnCatalogo.Tag = ""
        Me.btnCatalogo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnCatalogo, "Ir a Catálogo")
        Me.btnCatalogo.UseVisualStyleBackColor = False
        '
        'btnUsuario
        '
        Me.btnUsuario.BackColor = System.Drawing.Color.White
        Me.btnUsuario.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnUsuario.Image = My.Resources.Resources._1_DatoCliente_BG
        Me.btnUsuario.Location = New System.Drawing.Point(3, 432)
        Me.btnUsuario.Name = "btnUsuario"
        Me.btnUsuario.Size = New System.Drawing.Size(55, 56)
        Me.btnUsuario.TabIndex = 146
        Me.btnUsuario.Tag = ""
        Me.btnUsuario.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnUsuario, "Configuración Usuario")
        Me.btnUsuario.UseVisualStyleBackColor = False
        '
        'btnSalirSistema
        '
        Me.btnSalirSistema.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalirSistema.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSalirSistema.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalirSistema.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSalirSistema.Image = My.Resources.Resources.salir
        Me.btnSalirSistema.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalirSistema.Location = New System.Drawing.Point(693, 34)
        Me.btnSalirSistema.Name = "btnSalirSistema"
        Me.btnSalirSistema.Size = New System.Drawing.Size(77, 34)
        Me.btnSalirSistema.TabIndex = 9
        Me.btnSalirSistema.Tag = ""
        Me.btnSalirSistema.Text = "Salir"
        Me.btnSalirSistema.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSalirSistema, "Salir del Catalogo")
        Me.btnSalirSistema.UseVisualStyleBackColor = True
        '
        'btnCarrito
        '
        Me.btnCarrito.BackColor = System.Drawing.Color.White
        Me.btnCarrito.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCarrito.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarrito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnCarrito.Image = My.Resources.Resources._1_Carrito_BG
        Me.btnCarrito.Location = New System.Drawing.Point(3, 208)
        Me.btnCarrito.Name = "btnCarrito"
        Me.btnCarrito.Size = New System.Drawing.Size(55, 56)
        Me.btnCarrito.TabIndex = 147
        Me.btnCarrito.Tag = ""
        Me.btnCarrito.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnCarrito, "Ir a Pedido")
        Me.btnCarrito.UseVisualStyleBackColor = False
        '
        'btnActualizar
        '
        Me.btnActualizar.BackColor = System.Drawing.Color.White
        Me.btnActualizar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnActualizar.Image = My.Resources.Resources._1_Actualizador_BG
        Me.btnActualizar.Location = New System.Drawing.Point(3, 264)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(55, 56)
        Me.btnActualizar.TabIndex = 143
        Me.btnActualizar.Tag = ""
        Me.btnActualizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnActualizar, "Actualizar Catálogo")
        Me.btnActualizar.UseVisualStyleBackColor = False
        '
        'btnTXT
        '
        Me.btnTXT.BackColor = System.Drawing.Color.White
        Me.btnTXT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTXT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTXT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnTXT.Image = My.Resources.Resources._1_Descargas_BG
        Me.btnTXT.Location = New System.Drawing.Point(3, 320)
        Me.btnTXT.Name = "btnTXT"
        Me.btnTXT.Size = New System.Drawing.Size(55, 56)
        Me.btnTXT.TabIndex = 144
        Me.btnTXT.Tag = ""
        Me.btnTXT.Text = "TXT"
        Me.btnTXT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnTXT, "Descargar Articulos")
        Me.btnTXT.UseVisualStyleBackColor = False
        '
        'btnmulti
        '
        Me.btnmulti.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnmulti.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnmulti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnmulti.Image = My.Resources.Resources._1480729312_interact
        Me.btnmulti.Location = New System.Drawing.Point(116, 15)
        Me.btnmulti.Name = "btnmulti"
        Me.btnmulti.Size = New System.Drawing.Size(55, 45)
        Me.btnmulti.TabIndex = 133
        Me.btnmulti.Tag = ""
        Me.btnmulti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnmulti, "Actualizar Grilla")
        Me.btnmulti.UseVisualStyleBackColor = True
        '
        'btnEliminarItem
        '
        Me.btnEliminarItem.Enabled = False
        Me.btnEliminarItem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEliminarItem.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEliminarItem.Image = My.Resources.Resources._1480729332_list2_delete
        Me.btnEliminarItem.Location = New System.Drawing.Point(6, 15)
        Me.btnEliminarItem.Name = "btnEliminarItem"
        Me.btnEliminarItem.Size = New System.Drawing.Size(55, 45)
        Me.btnEliminarItem.TabIndex = 128
        Me.btnEliminarItem.Tag = ""
        Me.btnEliminarItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnEliminarItem, "Eliminar Item")
        Me.btnEliminarItem.UseVisualStyleBackColor = True
        '
        'btnPedirCarro
        '
        Me.btnPedirCarro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPedirCarro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPedirCarro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPedirCarro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnPedirCarro.Image = My.Resources.Resources._1476805419_delivery_food
        Me.btnPedirCarro.Location = New System.Drawing.Point(653, 14)
        Me.btnPedirCarro.Name = "btnPedirCarro"
        Me.btnPedirCarro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPedirCarro.Size = New System.Drawing.Size(55, 45)
        Me.btnPedirCarro.TabIndex = 131
        Me.btnPedirCarro.Tag = ""
        Me.btnPedirCarro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPedirCarro, "Generar/Enviar Pedido")
        Me.btnPedirCarro.UseVisualStyleBackColor = True
        '
        'btnExportarCarro
        '
        Me.btnExportarCarro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportarCarro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportarCarro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnExportarCarro.Image = My.Resources.Resources._1480729493_1_02
        Me.btnExportarCarro.Location = New System.Drawing.Point(171, 15)
        Me.btnExportarCarro.Name = "btnExportarCarro"
        Me.btnExportarCarro.Size = New System.Drawing.Size(55, 45)
        Me.btnExportarCarro.TabIndex = 130
        Me.btnExportarCarro.Tag = ""
        Me.btnExportarCarro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnExportarCarro, "Generar PDF")
        Me.btnExportarCarro.UseVisualStyleBackColor = True
        '
        'btnVaciarCarro
        '
        Me.btnVaciarCarro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVaciarCarro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVaciarCarro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnVaciarCarro.Image = My.Resources.Resources._1480729444_list_delete
        Me.btnVaciarCarro.Location = New System.Drawing.Point(61, 15)
        Me.btnVaciarCarro.Name = "btnVaciarCarro"
        Me.btnVaciarCarro.Size = New System.Drawing.Size(55, 45)
        Me.btnVaciarCarro.TabIndex = 129
        Me.btnVaciarCarro.Tag = ""
        Me.btnVaciarCarro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnVaciarCarro, "Vaciar Grilla")
        Me.btnVaciarCarro.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.White
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnExcel.Image = My.Resources.Resources._1_Descargas_BG
        Me.btnExcel.Location = New System.Drawing.Point(3, 376)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(55, 56)
        Me.btnExcel.TabIndex = 155
        Me.btnExcel.Tag = ""
        Me.btnExcel.Text = "EXCEL"
        Me.btnExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnExcel, "Descargar Articulos")
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'WwwlorsavelcomarToolStripMenuItem
        '
        Me.WwwlorsavelcomarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WwwlorsavelcomarToolStripMenuItem1})
        Me.WwwlorsavelcomarToolStripMenuItem.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WwwlorsavelcomarToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.WwwlorsavelcomarToolStripMenuItem.Name = "WwwlorsavelcomarToolStripMenuItem"
        Me.WwwlorsavelcomarToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.WwwlorsavelcomarToolStripMenuItem.Text = "Acerca de"
        '
        'WwwlorsavelcomarToolStripMenuItem1
        '
        Me.WwwlorsavelcomarToolStripMenuItem1.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WwwlorsavelcomarToolStripMenuItem1.ForeColor = System.Drawing.Color.Purple
        Me.WwwlorsavelcomarToolStripMenuItem1.Name = "WwwlorsavelcomarToolStripMenuItem1"
        Me.WwwlorsavelcomarToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.WwwlorsavelcomarToolStripMenuItem1.Text = "Desarrollos Ficticios"
        '
        'PedidosEnviadosToolStripMenuItem
        '
        Me.PedidosEnviadosToolStripMenuItem.Name = "PedidosEnviadosToolStripMenuItem"
        Me.PedidosEnviadosToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PedidosEnviadosToolStripMenuItem.Text = "Pedidos Enviados"
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedidosEnviadosToolStripMenuItem})
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        Me.VerToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.VerToolStripMenuItem.Text = "&Ver"
        '
        'ConfPorFamiliaToolStripMenuItem
        '
        Me.ConfPorFamiliaToolStripMenuItem.Name = "ConfPorFamiliaToolStripMenuItem"
        Me.ConfPorFamiliaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ConfPorFamiliaToolStripMenuItem.Text = "Conf. por Familia"
        Me.ConfPorFamiliaToolStripMenuItem.Visible = False
        '
        'DescPorMarcaToolStripMenuItem
        '
        Me.DescPorMarcaToolStripMenuItem.Name = "DescPorMarcaToolStripMenuItem"
        Me.DescPorMarcaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.DescPorMarcaToolStripMenuItem.Text = "Desc. por Marca"
        Me.DescPorMarcaToolStripMenuItem.Visible = False
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ClientesToolStripMenuItem.Text = "Usuario"
        '
        'ConfiguraciónToolStripMenuItem
        '
        Me.ConfiguraciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.DescPorMarcaToolStripMenuItem, Me.ConfPorFamiliaToolStripMenuItem})
        Me.ConfiguraciónToolStripMenuItem.Name = "ConfiguraciónToolStripMenuItem"
        Me.ConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.ConfiguraciónToolStripMenuItem.Text = "&Configuración"
        '
        'ActualizarDatosLocalToolStripMenuItem
        '
        Me.ActualizarDatosLocalToolStripMenuItem.Name = "ActualizarDatosLocalToolStripMenuItem"
        Me.ActualizarDatosLocalToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ActualizarDatosLocalToolStripMenuItem.Text = "Actualizar Datos Local"
        '
        'ActualizarBasesToolStripMenuItem
        '
        Me.ActualizarBasesToolStripMenuItem.Name = "ActualizarBasesToolStripMenuItem"
        Me.ActualizarBasesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ActualizarBasesToolStripMenuItem.Text = "Actualizar Datos via Web"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Georgia", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ConfiguraciónToolStripMenuItem, Me.VerToolStripMenuItem, Me.WwwlorsavelcomarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(774, 24)
        Me.MenuStrip1.TabIndex = 33
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizarBasesToolStripMenuItem, Me.ActualizarDatosLocalToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(65, 65)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblFechaAct
        '
        Me.lblFechaAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFechaAct.AutoSize = True
        Me.lblFechaAct.BackColor = System.Drawing.Color.White
        Me.lblFechaAct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblFechaAct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblFechaAct.Location = New System.Drawing.Point(466, 34)
        Me.lblFechaAct.Name = "lblFechaAct"
        Me.lblFechaAct.Size = New System.Drawing.Size(0, 16)
        Me.lblFechaAct.TabIndex = 150
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(466, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 16)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "Bienvenido a Encendido Mimerel"
        '
        'gbCatalogo
        '
        Me.gbCatalogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCatalogo.Controls.Add(Me.Label4)
        Me.gbCatalogo.Controls.Add(Me.Label3)
        Me.gbCatalogo.Controls.Add(Me.txtmsjupdateprecio)
        Me.gbCatalogo.Controls.Add(Me.PictureBox4)
        Me.gbCatalogo.Controls.Add(Me.CheckBox1)
        Me.gbCatalogo.Controls.Add(Me.ptbImagen)
        Me.gbCatalogo.Controls.Add(Me.btnDescargaimg)
        Me.gbCatalogo.Controls.Add(Me.ProgressBar1)
        Me.gbCatalogo.Controls.Add(Me.PictureBox2)
        Me.gbCatalogo.Controls.Add(Me.DataGridView1)
        Me.gbCatalogo.Controls.Add(Me.txtCoincidencia)
        Me.gbCatalogo.Controls.Add(Me.cmbFamilias)
        Me.gbCatalogo.Controls.Add(Me.lblSelecion)
        Me.gbCatalogo.Controls.Add(Me.GroupBox1)
        Me.gbCatalogo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCatalogo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbCatalogo.Location = New System.Drawing.Point(62, 83)
        Me.gbCatalogo.Name = "gbCatalogo"
        Me.gbCatalogo.Size = New System.Drawing.Size(708, 465)
        Me.gbCatalogo.TabIndex = 152
        Me.gbCatalogo.TabStop = False
        Me.gbCatalogo.Text = "CATÁLOGO"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(188, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 16)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Código y Descripción::"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.TabIndex = 167
        Me.Label3.Text = "Todas las Familias:"
        '
        'txtmsjupdateprecio
        '
        Me.txtmsjupdateprecio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtmsjupdateprecio.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmsjupdateprecio.Location = New System.Drawing.Point(55, 365)
        Me.txtmsjupdateprecio.Name = "txtmsjupdateprecio"
        Me.txtmsjupdateprecio.Size = New System.Drawing.Size(375, 19)
        Me.txtmsjupdateprecio.TabIndex = 166
        Me.txtmsjupdateprecio.Text = "Actualizando Precios... Aguarde unos instantes."
        Me.txtmsjupdateprecio.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Cargando
        Me.PictureBox4.Location = New System.Drawing.Point(0, 349)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(55, 56)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 165
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(121, 371)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(137, 20)
        Me.CheckBox1.TabIndex = 164
        Me.CheckBox1.Text = "Todos los Precios"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'ptbImagen
        '
        Me.ptbImagen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ptbImagen.BackColor = System.Drawing.Color.White
        Me.ptbImagen.Location = New System.Drawing.Point(616, 14)
        Me.ptbImagen.Name = "ptbImagen"
        Me.ptbImagen.Size = New System.Drawing.Size(84, 43)
        Me.ptbImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptbImagen.TabIndex = 160
        Me.ptbImagen.TabStop = False
        '
        'btnDescargaimg
        '
        Me.btnDescargaimg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDescargaimg.Enabled = False
        Me.btnDescargaimg.Location = New System.Drawing.Point(245, 284)
        Me.btnDescargaimg.Name = "btnDescargaimg"
        Me.btnDescargaimg.Size = New System.Drawing.Size(47, 47)
        Me.btnDescargaimg.TabIndex = 163
        Me.btnDescargaimg.UseVisualStyleBackColor = True
        Me.btnDescargaimg.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 239)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(691, 54)
        Me.ProgressBar1.TabIndex = 161
        Me.ProgressBar1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Cargando
        Me.PictureBox2.Location = New System.Drawing.Point(0, 181)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 56)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 145
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(9, 59)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(691, 401)
        Me.DataGridView1.TabIndex = 158
        '
        'txtCoincidencia
        '
        Me.txtCoincidencia.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoincidencia.Location = New System.Drawing.Point(191, 34)
        Me.txtCoincidencia.Name = "txtCoincidencia"
        Me.txtCoincidencia.Size = New System.Drawing.Size(253, 25)
        Me.txtCoincidencia.TabIndex = 157
        '
        'cmbFamilias
        '
        Me.cmbFamilias.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.cmbFamilias.DropDownWidth = 85
        Me.cmbFamilias.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilias.FormattingEnabled = True
        Me.cmbFamilias.Location = New System.Drawing.Point(9, 34)
        Me.cmbFamilias.Name = "cmbFamilias"
        Me.cmbFamilias.Size = New System.Drawing.Size(182, 24)
        Me.cmbFamilias.TabIndex = 156
        '
        'lblSelecion
        '
        Me.lblSelecion.AutoSize = True
        Me.lblSelecion.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblSelecion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelecion.ForeColor = System.Drawing.Color.White
        Me.lblSelecion.Location = New System.Drawing.Point(363, 18)
        Me.lblSelecion.Name = "lblSelecion"
        Me.lblSelecion.Size = New System.Drawing.Size(0, 13)
        Me.lblSelecion.TabIndex = 155
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lblCodigoSelec)
        Me.GroupBox1.Controls.Add(Me.lblPP)
        Me.GroupBox1.Controls.Add(Me.txtSugerido)
        Me.GroupBox1.Controls.Add(Me.txtBeneficio)
        Me.GroupBox1.Controls.Add(Me.txtPreciopublico)
        Me.GroupBox1.Controls.Add(Me.txtIva)
        Me.GroupBox1.Controls.Add(Me.lblB)
        Me.GroupBox1.Controls.Add(Me.lblPC)
        Me.GroupBox1.Controls.Add(Me.lblIva)
        Me.GroupBox1.Controls.Add(Me.lblD3)
        Me.GroupBox1.Controls.Add(Me.txtDescuento3)
        Me.GroupBox1.Controls.Add(Me.txtDescuento2)
        Me.GroupBox1.Controls.Add(Me.txtDescuento1)
        Me.GroupBox1.Controls.Add(Me.txtPreciolista)
        Me.GroupBox1.Controls.Add(Me.lblD2)
        Me.GroupBox1.Controls.Add(Me.lblD1)
        Me.GroupBox1.Controls.Add(Me.lblPL)
        Me.GroupBox1.Location = New System.Drawing.Point(96, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(477, 249)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'lblCodigoSelec
        '
        Me.lblCodigoSelec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCodigoSelec.AutoSize = True
        Me.lblCodigoSelec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoSelec.ForeColor = System.Drawing.Color.Purple
        Me.lblCodigoSelec.Location = New System.Drawing.Point(291, 3)
        Me.lblCodigoSelec.Name = "lblCodigoSelec"
        Me.lblCodigoSelec.Size = New System.Drawing.Size(49, 18)
        Me.lblCodigoSelec.TabIndex = 132
        Me.lblCodigoSelec.Text = "iuytre"
        '
        'lblPP
        '
        Me.lblPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPP.AutoSize = True
        Me.lblPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPP.Location = New System.Drawing.Point(288, 181)
        Me.lblPP.Name = "lblPP"
        Me.lblPP.Size = New System.Drawing.Size(92, 15)
        Me.lblPP.TabIndex = 127
        Me.lblPP.Text = "Precio Venta:"
        '
        'txtSugerido
        '
        Me.txtSugerido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSugerido.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSugerido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSugerido.ForeColor = System.Drawing.Color.White
        Me.txtSugerido.Location = New System.Drawing.Point(380, 180)
        Me.txtSugerido.Name = "txtSugerido"
        Me.txtSugerido.ReadOnly = True
        Me.txtSugerido.ShortcutsEnabled = False
        Me.txtSugerido.Size = New System.Drawing.Size(95, 26)
        Me.txtSugerido.TabIndex = 131
        '
        'txtBeneficio
        '
        Me.txtBeneficio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeneficio.ForeColor = System.Drawing.Color.Black
        Me.txtBeneficio.Location = New System.Drawing.Point(392, 153)
        Me.txtBeneficio.Name = "txtBeneficio"
        Me.txtBeneficio.ReadOnly = True
        Me.txtBeneficio.ShortcutsEnabled = False
        Me.txtBeneficio.Size = New System.Drawing.Size(82, 21)
        Me.txtBeneficio.TabIndex = 130
        '
        'txtPreciopublico
        '
        Me.txtPreciopublico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreciopublico.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(174, Byte), Integer))
        Me.txtPreciopublico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreciopublico.ForeColor = System.Drawing.Color.Black
        Me.txtPreciopublico.Location = New System.Drawing.Point(392, 131)
        Me.txtPreciopublico.Name = "txtPreciopublico"
        Me.txtPreciopublico.ReadOnly = True
        Me.txtPreciopublico.ShortcutsEnabled = False
        Me.txtPreciopublico.Size = New System.Drawing.Size(82, 21)
        Me.txtPreciopublico.TabIndex = 129
        '
        'txtIva
        '
        Me.txtIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIva.ForeColor = System.Drawing.Color.Black
        Me.txtIva.Location = New System.Drawing.Point(392, 109)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.ReadOnly = True
        Me.txtIva.ShortcutsEnabled = False
        Me.txtIva.Size = New System.Drawing.Size(82, 21)
        Me.txtIva.TabIndex = 128
        '
        'lblB
        '
        Me.lblB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblB.AutoSize = True
        Me.lblB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.Location = New System.Drawing.Point(288, 153)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(71, 15)
        Me.lblB.TabIndex = 126
        Me.lblB.Text = "Beneficio:"
        '
        'lblPC
        '
        Me.lblPC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPC.AutoSize = True
        Me.lblPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPC.Location = New System.Drawing.Point(288, 131)
        Me.lblPC.Name = "lblPC"
        Me.lblPC.Size = New System.Drawing.Size(92, 15)
        Me.lblPC.TabIndex = 125
        Me.lblPC.Text = "Precio Costo:"
        '
        'lblIva
        '
        Me.lblIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIva.AutoSize = True
        Me.lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.Location = New System.Drawing.Point(288, 109)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(45, 15)
        Me.lblIva.TabIndex = 124
        Me.lblIva.Text = "Iva %:"
        '
        'lblD3
        '
        Me.lblD3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD3.AutoSize = True
        Me.lblD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD3.Location = New System.Drawing.Point(288, 87)
        Me.lblD3.Name = "lblD3"
        Me.lblD3.Size = New System.Drawing.Size(96, 15)
        Me.lblD3.TabIndex = 119
        Me.lblD3.Text = "Descuento 3º:"
        '
        'txtDescuento3
        '
        Me.txtDescuento3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescuento3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento3.ForeColor = System.Drawing.Color.Black
        Me.txtDescuento3.Location = New System.Drawing.Point(392, 87)
        Me.txtDescuento3.Name = "txtDescuento3"
        Me.txtDescuento3.ReadOnly = True
        Me.txtDescuento3.ShortcutsEnabled = False
        Me.txtDescuento3.Size = New System.Drawing.Size(82, 21)
        Me.txtDescuento3.TabIndex = 123
        '
        'txtDescuento2
        '
        Me.txtDescuento2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescuento2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento2.ForeColor = System.Drawing.Color.Black
        Me.txtDescuento2.Location = New System.Drawing.Point(392, 65)
        Me.txtDescuento2.Name = "txtDescuento2"
        Me.txtDescuento2.ReadOnly = True
        Me.txtDescuento2.ShortcutsEnabled = False
        Me.txtDescuento2.Size = New System.Drawing.Size(82, 21)
        Me.txtDescuento2.TabIndex = 122
        '
        'txtDescuento1
        '
        Me.txtDescuento1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescuento1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento1.ForeColor = System.Drawing.Color.Black
        Me.txtDescuento1.Location = New System.Drawing.Point(392, 43)
        Me.txtDescuento1.Name = "txtDescuento1"
        Me.txtDescuento1.ReadOnly = True
        Me.txtDescuento1.ShortcutsEnabled = False
        Me.txtDescuento1.Size = New System.Drawing.Size(82, 21)
        Me.txtDescuento1.TabIndex = 121
        '
        'txtPreciolista
        '
        Me.txtPreciolista.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreciolista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreciolista.ForeColor = System.Drawing.Color.Black
        Me.txtPreciolista.Location = New System.Drawing.Point(392, 21)
        Me.txtPreciolista.Name = "txtPreciolista"
        Me.txtPreciolista.ReadOnly = True
        Me.txtPreciolista.ShortcutsEnabled = False
        Me.txtPreciolista.Size = New System.Drawing.Size(82, 21)
        Me.txtPreciolista.TabIndex = 120
        '
        'lblD2
        '
        Me.lblD2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD2.AutoSize = True
        Me.lblD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD2.Location = New System.Drawing.Point(288, 65)
        Me.lblD2.Name = "lblD2"
        Me.lblD2.Size = New System.Drawing.Size(96, 15)
        Me.lblD2.TabIndex = 118
        Me.lblD2.Text = "Descuento 2º:"
        '
        'lblD1
        '
        Me.lblD1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD1.AutoSize = True
        Me.lblD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD1.Location = New System.Drawing.Point(288, 43)
        Me.lblD1.Name = "lblD1"
        Me.lblD1.Size = New System.Drawing.Size(96, 15)
        Me.lblD1.TabIndex = 117
        Me.lblD1.Text = "Descuento 1º:"
        '
        'lblPL
        '
        Me.lblPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPL.AutoSize = True
        Me.lblPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPL.Location = New System.Drawing.Point(288, 21)
        Me.lblPL.Name = "lblPL"
        Me.lblPL.Size = New System.Drawing.Size(87, 15)
        Me.lblPL.TabIndex = 116
        Me.lblPL.Text = "Precio Lista:"
        '
        'gbPedidos
        '
        Me.gbPedidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPedidos.BackColor = System.Drawing.Color.White
        Me.gbPedidos.Controls.Add(Me.PictureBox1)
        Me.gbPedidos.Controls.Add(Me.Label2)
        Me.gbPedidos.Controls.Add(Me.lblTotal)
        Me.gbPedidos.Controls.Add(Me.gridPedidos)
        Me.gbPedidos.Controls.Add(Me.btnmulti)
        Me.gbPedidos.Controls.Add(Me.btnEliminarItem)
        Me.gbPedidos.Controls.Add(Me.btnPedirCarro)
        Me.gbPedidos.Controls.Add(Me.btnExportarCarro)
        Me.gbPedidos.Controls.Add(Me.btnVaciarCarro)
        Me.gbPedidos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPedidos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbPedidos.Location = New System.Drawing.Point(62, 83)
        Me.gbPedidos.Name = "gbPedidos"
        Me.gbPedidos.Size = New System.Drawing.Size(708, 465)
        Me.gbPedidos.TabIndex = 153
        Me.gbPedidos.TabStop = False
        Me.gbPedidos.Text = "PEDIDO"
        Me.gbPedidos.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.email_animation
        Me.PictureBox1.Location = New System.Drawing.Point(254, 181)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(190, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 136
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(251, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(253, 15)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = "ESPERE  UN INSTANTE POR FAVOR..."
        Me.Label2.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTotal.Location = New System.Drawing.Point(226, 17)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(0, 17)
        Me.lblTotal.TabIndex = 134
        '
        'gridPedidos
        '
        Me.gridPedidos.AllowUserToAddRows = False
        Me.gridPedidos.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPedidos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridPedidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPedidos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridPedidos.BackgroundColor = System.Drawing.Color.White
        Me.gridPedidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridPedidos.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.gridPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPedidos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.gridPedidos.GridColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gridPedidos.Location = New System.Drawing.Point(6, 60)
        Me.gridPedidos.MultiSelect = False
        Me.gridPedidos.Name = "gridPedidos"
        Me.gridPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPedidos.Size = New System.Drawing.Size(696, 400)
        Me.gridPedidos.TabIndex = 132
        '
        'lblAlertaUpdate
        '
        Me.lblAlertaUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlertaUpdate.AutoSize = True
        Me.lblAlertaUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAlertaUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertaUpdate.ForeColor = System.Drawing.Color.White
        Me.lblAlertaUpdate.Location = New System.Drawing.Point(449, 68)
        Me.lblAlertaUpdate.Name = "lblAlertaUpdate"
        Me.lblAlertaUpdate.Size = New System.Drawing.Size(321, 16)
        Me.lblAlertaUpdate.TabIndex = 153
        Me.lblAlertaUpdate.Text = """Usted tiene una nueva actualización disponible"""
        Me.lblAlertaUpdate.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Image = My.Resources.Resources.LogoQuanodor
        Me.PictureBox3.Location = New System.Drawing.Point(72, 27)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(248, 57)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 149
        Me.PictureBox3.TabStop = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 551)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnActualizarP)
        Me.Controls.Add(Me.lblAlertaUpdate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFechaAct)
        Me.Controls.Add(Me.btnCatalogo)
        Me.Controls.Add(Me.btnUsuario)
        Me.Controls.Add(Me.btnSalirSistema)
        Me.Controls.Add(Me.btnCarrito)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnTXT)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbCatalogo)
        Me.Controls.Add(Me.gbPedidos)
        Me.Controls.Add(Me.PictureBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrincipal"
        Me.Text = "Catalogo Encendido Mimerel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbCatalogo.ResumeLayout(False)
        Me.gbCatalogo.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbImagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbPedidos.ResumeLayout(False)
        Me.gbPedidos.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
