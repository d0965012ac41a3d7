Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Module Modulo
    Public cm As OleDbCommand 'connecion con el arhivo access
    Public dr As OleDbDataReader 'lectura de datos
    ''' <summary>
    ''' cnn points at the article database named by ini_runta_base; the catalogue, price and
    ''' discount methods share it, and most of them open it through ConectarDBArti and close it
    ''' before returning, so no caller should expect it to stay open after a call.
    ''' </summary>
    Public cnn As New OleDbConnection
    ''' <summary>
    ''' cnnU is the connection to the per-user data file that holds USUARIO, the FAMILIAS benefits
    ''' and the order tables; ConectarDBUsuario always reopens it from the same fixed path.
    ''' </summary>
    Public cnnU As New OleDbConnection
    ''' <summary>
    ''' cnnO is opened only by Conectar_Origen_Actualizar, against whatever file the caller passes.
    ''' </summary>
    Public cnnO As New OleDbConnection
    ''' <summary>
    ''' Local DataSet variables of the same name in funcion_inicial, CargarComboFamilias,
    ''' Update_PrecioCosto and funcion_inicial_carrito shadow this field, so filling them never
    ''' touches it.
    ''' </summary>
    Public ds As New DataSet
    Public campo As String = ""
    Public valor As String = ""
    Public prcodi As String = ""
    'LISTA DE PRECIOS
    Public precio_costo_sin_iva As Decimal = 0
    Public NumEqui As String = String.Empty
    Public precio_final_desc3 As Decimal
    Public precio_beneficio As Decimal
    Public precio_final_beneficio As Decimal
    Public precio_con_desc3 As Decimal
    Public precio_sin_desc3 As Decimal
    Public precio_desc3 As Decimal
    Public preciofinalxx As Decimal
    Public precio_lista As Decimal
    Public precio_desc1_desc2 As Decimal
    Public precio_desc1 As Decimal
    Public precio_desc2 As Decimal
    Public iva As Decimal
    Public precio_final As Decimal
    Public AccionDatosUsu As Integer
    Public vectornomfoto() As String
    'Variables de configuracion
    '///////////envio mail////////////////
    Public ini_emisor_email As String
    Public ini_pass_email As String
    Public ini_host_email As String
    Public ini_port_email As String
    Public ini_enable_ssl As Boolean
    Public ini_receptor_email As String
    '///FTPrar****************
    Public ini_usu_ftp As String
    Public ini_pass_ftp As String
    Public ini_arch_ftp As String
    ''' <summary>
    ''' ConectarDBArti puts this path into the connection string, so it must be set before any
    ''' catalogue or price method runs.
    ''' </summary>
    Public ini_ruta_base As String
    Public ini_ruta_base_descarga As String
    Public ini_ruta_ftp As String = ""

    ''' <summary>
    ''' Cargar_Usuario fills these US_ values from the first USUARIO row. Update_Precios,
    ''' Update_PrecioCosto, Update_PrecioSug and TraerDescFam_Client read US_CODI or US_BENEF, so
    ''' Cargar_Usuario must run before them.
    ''' </summary>
    Public US_CODI As String = ""
    Public US_CUIT As String = ""
    Public US_EMAIL As String = ""
    Public US_BENEF As String = ""
    Public US_IVA As String = ""
    ''' <summary>
    ''' US_CLRECA is set as a side effect of Obtener_CLRECA_PList, and US_DESTOTA by
    ''' TraerDescFam_Client; each becomes "" when no row is found.
    ''' </summary>
    Public US_CLRECA As String = ""
    Public US_DESTOTA As String = ""
    Public ExisteCodi_Cliente As Boolean = False
    Public ExisteCuit_Cliente As Boolean = False
    Public fecha As String = ""
    ''' <summary>
    ''' The connection is closed first because ADO.NET will not change ConnectionString on an open
    ''' connection. The Jet 4.0 OLE DB provider then opens the file named by dbOrigen. A failure is
    ''' rethrown with only the original message, not as an inner exception.
    ''' </summary>
    Public Sub Conectar_Origen_Actualizar(ByVal dbOrigen As String)
        Try
            If cnnO.State = ConnectionState.Open Then cnnO.Close()
            cnnO.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & dbOrigen & ";"
            cnnO.Open()
        Catch ex As Exception
            Throw New Exception("Error dentro del Sub 'Conectar_Origen_Actualizar': " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same reopen pattern against ini_ruta_base. Calling it while cnn is open closes it first, so
    ''' any command or reader still using cnn loses its connection.
    ''' </summary>
    Public Sub ConectarDBArti()
        Try
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ini_ruta_base & ";"
            cnn.Open()
        Catch ex As Exception
            Throw New Exception("Error dentro del Sub 'ConectarDBArti': " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for cnnU, but with a fixed file path rather than a configured one.
    ''' </summary>
    Public Sub ConectarDBUsuario()
        Try
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            cnnU.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=C:\Encendido Mimerel\cliente.dat;"
            cnnU.Open()
        Catch ex As Exception
            Throw New Exception("Error dentro del Sub 'ConectarDBUsuario': " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the whole article catalogue, joined with family names, into the main grid. With opc 0
    ''' it also sets column widths, captions and number formats; opc 1, as used by
    ''' Update_Precios_Gral, skips that layout step and only rebinds the data.
    ''' </summary>
    Public Sub funcion_inicial(ByVal opc As Integer)
        Dim dap As New OleDb.OleDbDataAdapter
        Try
            ConectarDBArti()
            ' The families combo is refilled first, reusing the cnn that was just opened.
            CargarComboFamilias(".")
            Application.DoEvents()
            ' The column order of this SELECT fixes the grid indexes used elsewhere: 0 Fábrica, 1
            ' Código, 2 Descripción, 3 Modelo, 4 list price, 5 discount, 6 cost, 7 suggested, 8
            ' Familia, 9 Marca, 10 arubic1. Cargar_Imagen reads 1 and 9 and TraerDatosExtras reads
            ' 1 to 3, so reordering the columns breaks both.
            dap = New OleDb.OleDbDataAdapter("SELECT  f.fadesc as Fábrica, a.arterc as Código, a.ardesc as Descripción,  a.armode as Modelo, a.arpre0 as 'P Lista', a.ardd as Descuento, a.arpre1 as 'P Costo', a.arpre2 as 'P Sugerido', a.arflia as Familia,  a.arprov as Marca , a.arubic1  from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI) order by a.arterc asc", cnn)
            Dim ds As New DataSet
            System.Windows.Forms.Application.DoEvents()
            dap.Fill(ds)
            frmPrincipal.DataGridView1.DataSource = ds.Tables(0)
            frmPrincipal.DataGridView1.Refresh()
            ' Columns 8 to 10 are hidden, but they stay in the table so their values can still be
            ' read by index.
            If opc = 0 Then
                frmPrincipal.DataGridView1.Columns(0).Width = 15
                frmPrincipal.DataGridView1.Columns(1).Width = 12
                frmPrincipal.DataGridView1.Columns(2).Width = 22
                frmPrincipal.DataGridView1.Columns(3).Width = 22
                frmPrincipal.DataGridView1.Columns(4).HeaderText = "Precio de Lista"
                frmPrincipal.DataGridView1.Columns(4).DefaultCellStyle.Format = "N2"
                frmPrincipal.DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                frmPrincipal.DataGridView1.Columns(4).Width = 7
                ' Mono refuses a width under MinimumWidth (5) where .NET takes it.
                frmPrincipal.DataGridView1.Columns(5).Width = 5
                frmPrincipal.DataGridView1.Columns(6).HeaderText = "Precio de Costo"
                frmPrincipal.DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                frmPrincipal.DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                frmPrincipal.DataGridView1.Columns(6).Width = 7
                frmPrincipal.DataGridView1.Columns(7).HeaderText = "Precio Sugerido"
                frmPrincipal.DataGridView1.Columns(7).DefaultCellStyle.Format = "N2"
                frmPrincipal.DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                frmPrincipal.DataGridView1.Columns(7).Width = 10
                frmPrincipal.DataGridView1.Columns(8).Visible = False
                frmPrincipal.DataGridView1.Columns(9).Visible = False
                frmPrincipal.DataGridView1.Columns(10).Visible = False
            End If
            ' Shows the image and extra data for the current row. TraerDatosExtras, called inside
            ' it, reopens and closes cnn, so the close below may find cnn already closed.
            SeleccionarGrilla()
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            ' cnn is closed before rethrowing so that a failed load does not leave the shared
            ' connection open.
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Throw New Exception("Error en la Funcion 'funcion_inicial' " & ex.Message)
        Finally
            dap.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Refills the families combo. The value "." lists every family that has at least one article;
    ''' any other value keeps only families whose faprov is a provider code with that prmarc. The
    ''' "all" entry is always added first, so a family's combo index is one more than its row
    ''' position.
    ''' </summary>
    Public Sub CargarComboFamilias(ByVal mprmarc As String)
        Dim dap As New OleDb.OleDbDataAdapter
        If mprmarc = "." Then
            dap = New OleDb.OleDbDataAdapter("SELECT DISTINCT f.fadesc from (familias AS f INNER JOIN articulo AS a ON f.faCODI = a.ARflia) order by f.fadesc", cnn)
        Else
            dap = New OleDb.OleDbDataAdapter("SELECT DISTINCT f.fadesc from (familias AS f INNER JOIN articulo AS a ON f.faCODI = a.ARflia) where f.faprov in (select distinct prcodi from proveedo where prmarc = ?) order by f.fadesc", cnn)
            ' The value is bound to the positional ? placeholder; OleDb ignores the parameter name
            ' and binds by order.
            dap.SelectCommand.Parameters.AddWithValue("@prmarc", mprmarc)
        End If
        Try
            ' Items are cleared before the query runs, so a failing Fill leaves the combo empty
            ' rather than stale.
            frmPrincipal.cmbFamilias.Items.Clear()
            Dim ds As New DataSet
            dap.Fill(ds, "familias")
            frmPrincipal.cmbFamilias.Items.Add("Todas las Fábricas")

            For Each fila As DataRow In ds.Tables("familias").Rows
                System.Windows.Forms.Application.DoEvents()
                frmPrincipal.cmbFamilias.Items.Add(fila.Item("fadesc"))

            Next
            ds.Dispose()
        Catch ex As Exception
            ' ex.ToString includes the stack trace, unlike the other wrappers, which pass only
            ' Message.
            Throw New Exception(", dentro de 'CargarComboFamilias': " & ex.ToString)
        Finally
            dap.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' With rows it delegates to AccionGrilla; with an empty grid it only shows the no-photo
    ''' placeholder.
    ''' </summary>
    Public Sub SeleccionarGrilla()
        Try
            If frmPrincipal.DataGridView1.RowCount > 0 Then
                AccionGrilla()
            Else
                frmPrincipal.ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
            End If
        Catch ex As Exception
            Throw New Exception("Error dentro 'SeleccionarGrilla': " & ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the photo path from the images folder, a subfolder named by column 9 of the current
    ''' row and a file named by column 1 plus .jpg; for example, Marca 12 and Código A100 give
    ''' FOTOS\12\A100.jpg. A missing file, or any error such as having no current row
    ''' (CurrentCellAddress.Y is then -1), falls back to the placeholder.
    ''' </summary>
    Public Sub Cargar_Imagen()
        Try
            Dim numeroFila As Integer = frmPrincipal.DataGridView1.CurrentCellAddress.Y
            ' Column 9 is made visible only while the path is built, and it is hidden again on
            ' both the normal and the error path.
            frmPrincipal.DataGridView1.Columns(9).Visible = True
            Dim ruta As String = "C:\Encendido Mimerel\Encendido Mimerel\imagenes\FOTOS\" & frmPrincipal.DataGridView1.Item(9, numeroFila).Value & "\" & frmPrincipal.DataGridView1.Item(1, numeroFila).Value & ".jpg"
            If System.IO.File.Exists(ruta) Then
                frmPrincipal.ptbImagen.Image = Image.FromFile(ruta)
            Else
                frmPrincipal.ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
            End If
            frmPrincipal.DataGridView1.Columns(9).Visible = False
        Catch ex As Exception
            frmPrincipal.DataGridView1.Columns(9).Visible = False
            frmPrincipal.ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
        End Try
    End Sub
    ''' <summary>
    ''' Any exception from the photo or the extra-data lookup is swallowed here and only the
    ''' placeholder image is shown, so errors from TraerDatosExtras never reach the caller. If there
    ''' is no current cell, CurrentCell is Nothing and the same fallback applies.
    ''' </summary>
    Public Sub AccionGrilla()
        Try
            If frmPrincipal.DataGridView1.RowCount > 0 Then
                Cargar_Imagen()
                Dim numeroFila As Integer = frmPrincipal.DataGridView1.CurrentCell.RowIndex
                ' The label is cleared first so it stays empty when TraerDatosExtras finds no
                ' matching article.
                frmPrincipal.lblSelecion.Text = ""
                TraerDatosExtras(numeroFila)
            End If
        Catch ex As Exception
            frmPrincipal.ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
        End Try

    End Sub
    ''' <summary>
    ''' Finds the article by the exact code, description and model shown in the row, and writes
    ''' arubic1 and arobse into lblSelecion separated by " | ". If several rows match, each one
    ''' overwrites the label, so the last one read wins. It reopens cnn through ConectarDBArti and
    ''' closes it before returning.
    ''' </summary>
    Private Sub TraerDatosExtras(ByVal NumFila As Integer)
        Dim codigo, descripcion, modelo As String
        ' These reads happen before the Try, so a failure here escapes without the method's
        ' wrapper message.
        codigo = frmPrincipal.DataGridView1.Rows(NumFila).Cells(1).Value.ToString
        descripcion = frmPrincipal.DataGridView1.Rows(NumFila).Cells(2).Value.ToString
        modelo = frmPrincipal.DataGridView1.Rows(NumFila).Cells(3).Value.ToString
        Dim cm1 As New OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim consulta1 As String = "select arubic1, arobse from articulo where arterc=? and ardesc=? and armode=?"
        Try
            ConectarDBArti()
            cm1.Connection = cnn
            cm1.CommandType = CommandType.Text
            cm1.CommandText = consulta1
            cm1.Parameters.AddWithValue("@arterc", codigo)
            cm1.Parameters.AddWithValue("@ardesc", descripcion)
            cm1.Parameters.AddWithValue("@armode", modelo)
            dr1 = cm1.ExecuteReader
            Do While dr1.Read
                frmPrincipal.lblSelecion.Text = dr1.Item("arubic1").ToString & " | " & dr1.Item("arobse").ToString
            Loop
            dr1.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Throw New Exception(", dentro de 'TraerDatosExtras': " & ex.ToString)
        Finally
            cm1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the family's benefit and VAT in the FAMILIAS table of the user file (cnnU), not in
    ''' the article database. An empty FAMILIA, no matching row, and any error (such as a null
    ''' FABEN1 that Convert.ToDecimal rejects) all leave both text boxes empty; errors are never
    ''' rethrown.
    ''' </summary>
    Public Sub aplicar_Benef_Iva_Familia(ByVal FAMILIA As String)
        Dim cmBeneFami As New OleDbCommand
        Dim dr_BeneFami As OleDbDataReader
        Dim consulta_BeneFami As String
        Try
            If FAMILIA <> "" Then
                ' cnnU is opened only if it is closed, so an already open connection is reused,
                ' but it is still closed at the end of this branch.
                If cnnU.State = ConnectionState.Closed Then ConectarDBUsuario()
                cmBeneFami.Connection = cnnU
                cmBeneFami.CommandType = CommandType.Text
                consulta_BeneFami = "select FABEN1, FAIVA from FAMILIAS where FACODI = ?"
                cmBeneFami.CommandText = consulta_BeneFami
                cmBeneFami.Parameters.AddWithValue("@facodi", FAMILIA)
                dr_BeneFami = cmBeneFami.ExecuteReader
                Dim existe_benefxFamilia As Boolean = dr_BeneFami.Read
                If existe_benefxFamilia = True Then
                    frmPrincipal.txtBeneficio.Text = Convert.ToDecimal(dr_BeneFami.Item("FABEN1"))
                    frmPrincipal.txtIva.Text = Convert.ToDecimal(dr_BeneFami.Item("FAIVA"))
                    dr_BeneFami.Close()
                Else
                    frmPrincipal.txtBeneficio.Text = ""
                    frmPrincipal.txtIva.Text = ""
                End If
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Else
                frmPrincipal.txtBeneficio.Text = ""
                frmPrincipal.txtIva.Text = ""
            End If
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            frmPrincipal.txtBeneficio.Text = ""
            frmPrincipal.txtIva.Text = ""
            Application.DoEvents()
        Finally
            cmBeneFami.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the three discount boxes from the descuent row for this client and family in the
    ''' article database. Both codes must be non-empty, or the boxes are cleared. On an error it
    ''' only closes cnn, so the boxes keep whatever values they had before.
    ''' </summary>
    Public Sub aplicar_desc_Cliente_Familia(ByVal codCliente As String, ByVal codFam As String)
        Dim cm1 As New OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim consulta1 As String
        Try
            If Not codCliente = "" And Not codFam = "" Then
                If cnn.State = ConnectionState.Closed Then ConectarDBArti()
                cm1.Connection = cnn
                cm1.CommandType = CommandType.Text
                consulta1 = "select desdes1,desdes2,desdes3 from descuent  where desclie=? and desflia=?"
                cm1.CommandText = consulta1
                cm1.Parameters.AddWithValue("@desclie", codCliente)
                cm1.Parameters.AddWithValue("@desflia", codFam)
                dr1 = cm1.ExecuteReader
                Dim existe_descuento = dr1.Read
                If existe_descuento = True Then
                    frmPrincipal.txtDescuento1.Text = dr1.Item("desdes1")
                    frmPrincipal.txtDescuento2.Text = dr1.Item("desdes2")
                    frmPrincipal.txtDescuento3.Text = dr1.Item("desdes3")
                    dr1.Close()
                Else
                    frmPrincipal.txtDescuento1.Text = ""
                    frmPrincipal.txtDescuento2.Text = ""
                    frmPrincipal.txtDescuento3.Text = ""
                End If
                If cnn.State = ConnectionState.Open Then cnn.Close()
            Else
                frmPrincipal.txtDescuento1.Text = ""
                frmPrincipal.txtDescuento2.Text = ""
                frmPrincipal.txtDescuento3.Text = ""
            End If
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Application.DoEvents()
        Finally
            cm1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Takes the two discounts and the benefit from the first USUARIO row. IVA is not read from the
    ''' table: it is always set to 21 when a row exists. No row clears all four boxes; errors are
    ''' swallowed and leave the boxes unchanged.
    ''' </summary>
    Public Sub aplicar_desc_Cliente()
        Dim cmUsuario As New OleDbCommand
        Dim drUsuario As OleDbDataReader
        Dim consulta_usuario As String
        Try
            ConectarDBUsuario()
            cmUsuario.Connection = cnnU
            cmUsuario.CommandType = CommandType.Text
            consulta_usuario = "select US_DESCUENTO1,US_DESCUENTO2,US_BENEFICIO from USUARIO"
            cmUsuario.CommandText = consulta_usuario
            drUsuario = cmUsuario.ExecuteReader
            Dim existe_usuario = drUsuario.Read
            If existe_usuario = True Then
                frmPrincipal.txtDescuento1.Text = drUsuario.Item("US_DESCUENTO1")
                frmPrincipal.txtDescuento2.Text = drUsuario.Item("US_DESCUENTO2")
                frmPrincipal.txtBeneficio.Text = drUsuario.Item("US_BENEFICIO")
                frmPrincipal.txtIva.Text = "21"
            Else
                frmPrincipal.txtDescuento1.Text = ""
                frmPrincipal.txtDescuento2.Text = ""
                frmPrincipal.txtBeneficio.Text = ""
                frmPrincipal.txtIva.Text = ""
            End If
            drUsuario.Close()
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Application.DoEvents()
        Finally
            cmUsuario.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the current user's code, CUIT, e-mail and benefit from the first USUARIO row into the
    ''' US_ globals. With no row it clears them and opens frmDatosUsuario with Show, which does not
    ''' wait, so the caller continues with empty values; Update_Precios_Gral then runs the price
    ''' updates with an empty US_CODI.
    ''' </summary>
    Public Sub Cargar_Usuario()
        Dim dat_cliente As Boolean = False
        Dim cmUsuario As New OleDbCommand
        Dim drUsuario As OleDbDataReader
        Dim consulta_usuario As String
        Try
            ConectarDBUsuario()
            cmUsuario.Connection = cnnU
            cmUsuario.CommandType = CommandType.Text
            consulta_usuario = "SELECT US_CODI, US_CUIT, US_MAIL, US_BENEF from USUARIO"
            cmUsuario.CommandText = consulta_usuario
            drUsuario = cmUsuario.ExecuteReader
            Dim datos = drUsuario.Read
            If datos = True Then
                dat_cliente = True
                US_CODI = drUsuario.Item("US_CODI").ToString
                US_CUIT = drUsuario.Item("US_CUIT").ToString
                US_EMAIL = drUsuario.Item("US_MAIL").ToString
                US_BENEF = drUsuario.Item("US_BENEF").ToString
                drUsuario.Close()
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Else
                drUsuario.Close()
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                US_CODI = ""
                US_CUIT = ""
                US_EMAIL = ""
                US_BENEF = ""
                frmDatosUsuario.Show()
            End If
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception(", dentro de 'Cargar_Usuario': " & ex.Message.ToString)
        Finally
            cmUsuario.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes one cart line from Art_Pedidos by its nº key. It returns True whenever the statement
    ''' runs, even if no row had that number, and False on any exception.
    ''' </summary>
    Public Function EliminarItemCarro(ByVal item As Integer) As Boolean
        Dim cmUpdate_pedidos As New OleDbCommand
        Try
            ConectarDBUsuario()
            cmUpdate_pedidos.Connection = cnnU
            cmUpdate_pedidos.CommandType = CommandType.Text
            cmUpdate_pedidos.CommandText = "DELETE from Art_Pedidos where nº=" & item.ToString
            cmUpdate_pedidos.ExecuteNonQuery()
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return True
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return False
        Finally
            cmUpdate_pedidos.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Empties Art_Pedidos completely, with the same True/False contract as EliminarItemCarro.
    ''' </summary>
    Public Function EliminarItemsCarro() As Boolean
        Dim cmUpdate_pedidos As New OleDbCommand
        Try
            ConectarDBUsuario()
            cmUpdate_pedidos.Connection = cnnU
            cmUpdate_pedidos.CommandType = CommandType.Text
            cmUpdate_pedidos.CommandText = "DELETE from Art_Pedidos"
            cmUpdate_pedidos.ExecuteNonQuery()
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return True
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return False
        Finally
            cmUpdate_pedidos.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Sets the quantity and stores the line total as pu times can converted to Int32; for example,
    ''' pu 12.5 and can "3" give 37.5. The query is built before the Try, so a non-integer can such
    ''' as "3.5" throws straight out before any connection is opened. The cart grid is reloaded
    ''' after success, and also before a failure is rethrown.
    ''' </summary>
    Public Sub Update_item(ByVal item As Long, ByVal can As String, ByVal pu As Decimal)
        Dim cmUpdate_pedidos As New OleDbCommand
        Dim query As String = "UPDATE Art_Pedidos SET arcant=" & can & ",artotal='" & pu * Convert.ToInt32(can) & "' where nº=" & item.ToString
        Try
            ConectarDBUsuario()
            cmUpdate_pedidos.Connection = cnnU
            cmUpdate_pedidos.CommandType = CommandType.Text
            cmUpdate_pedidos.CommandText = query
            cmUpdate_pedidos.ExecuteNonQuery()
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            funcion_inicial_carrito()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            funcion_inicial_carrito()
            Throw New Exception(",Error dentro de 'Update_item'" & ex.Message.ToString)
        Finally
            cmUpdate_pedidos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the cart grid from PedidosRealizados and sums column 7 (Total) into lblTotal; for
    ''' line totals 37.5 and 100 the label shows the sum 137.5. A zero sum, including an empty cart,
    ''' blanks the label instead.
    ''' </summary>
    Public Sub funcion_inicial_carrito()
        Dim dap As New OleDb.OleDbDataAdapter
        Try
            ConectarDBUsuario()
            dap = New OleDb.OleDbDataAdapter("SELECT pr.nº, pr.Codigo, pr.cuarta as Origen, pr.Descripcion,  pr.Modelo, pr.PrecioUnidad, pr.Cantidad, pr.Total from PedidosRealizados as pr", cnnU)
            Dim ds As New DataSet
            dap.Fill(ds)
            frmPrincipal.gridPedidos.DataSource = ds.Tables(0)
            frmPrincipal.gridPedidos.Refresh()
            Dim Total As Double = 0
            If frmPrincipal.gridPedidos.RowCount > 0 Then
                For i As Integer = 0 To frmPrincipal.gridPedidos.Rows.Count - 1
                    Total = Total + Convert.ToDouble(frmPrincipal.gridPedidos.Rows(i).Cells(7).Value.ToString())
                Next
            End If
            If Not Total = 0 Then
                frmPrincipal.lblTotal.Text = "Total General: " & Total.ToString
                frmPrincipal.lblTotal.Refresh()
            Else
                frmPrincipal.lblTotal.Text = ""
                frmPrincipal.lblTotal.Refresh()
            End If
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception("Error en la Funcion 'funcion_inicial_carrito' " & ex.Message)
        Finally
            dap.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the widths of all columns except the last three; for example, 11 columns give an
    ''' array of 8 widths for columns 0 to 7. With exactly three columns the array is empty, and
    ''' with fewer the array size is negative and the allocation throws.
    ''' </summary>
    Public Function GetColumnasSize(ByVal dg As DataGridView) As Single()
        Dim values As Single() = New Single(dg.ColumnCount - 4) {}
        For i As Integer = 0 To dg.ColumnCount - 4
            values(i) = dg.Columns(i).Width
        Next
        Return values
    End Function
    Public Function ValidaEMail(ByVal EMail As String) As Boolean
        If EMail.Contains("@") = False Then ' no tiene el caracter @
            Return False
        Else
            Dim x() As String = EMail.Split(CChar("@"))
            If x.Length <> 2 Then ' mas de una arroba!!!
                Return False
            Else
                If x(1).Contains(".") = False Or x(1).Length < 3 Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs the full price refresh while the button and grid are disabled and the wait message and
    ''' animation are shown. It loads the user data first, then runs the three price passes, then
    ''' reloads the grid with opc 1. Each error is shown in a message box after the controls are
    ''' re-enabled, so none propagates.
    ''' </summary>
    Public Sub Update_Precios_Gral()
        Try
            frmPrincipal.btnActualizarP.Enabled = False
            frmPrincipal.DataGridView1.Enabled = False
            frmPrincipal.txtmsjupdateprecio.Visible = True
            frmPrincipal.PictureBox4.Visible = True
            frmPrincipal.PictureBox4.Refresh()
            Cargar_Usuario()
            Update_Precios()
            funcion_inicial(1)
            frmPrincipal.txtmsjupdateprecio.Visible = False
            frmPrincipal.PictureBox4.Visible = False
            frmPrincipal.DataGridView1.Enabled = True
            frmPrincipal.btnActualizarP.Enabled = True
        Catch ex As Exception
            frmPrincipal.txtmsjupdateprecio.Visible = False
            frmPrincipal.PictureBox4.Visible = False
            frmPrincipal.DataGridView1.Enabled = True
            frmPrincipal.btnActualizarP.Enabled = True
            MessageBox.Show("Error dentro de 'Update_Precios_Gral': " & ex.Message.ToString, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: list price is recomputed from aroo, cost from the new list price, and
    ''' suggested price from the new cost, so each pass reads the column the previous pass just
    ''' wrote.
    ''' </summary>
    Public Sub Update_Precios()
        Dim CLRECA_Calc_PList As String = "0"
        Try
            ' Returns "0" when the client has no surcharge or the lookup fails, which selects the
            ' plain-copy branch in Update_PrecioLista.
            CLRECA_Calc_PList = Obtener_CLRECA_PList(US_CODI)
            System.Windows.Forms.Application.DoEvents()
            frmPrincipal.txtmsjupdateprecio.Visible = True
            frmPrincipal.PictureBox4.Visible = True
            frmPrincipal.PictureBox4.Refresh()
            Update_PrecioLista(CLRECA_Calc_PList)
            Update_PrecioCosto()
            Update_PrecioSug()
            frmPrincipal.txtmsjupdateprecio.Text = "Actualizando Precios... Aguarde unos instantes."
            frmPrincipal.txtmsjupdateprecio.Visible = False
            frmPrincipal.PictureBox4.Visible = False
            frmPrincipal.PictureBox4.Refresh()
        Catch ex As Exception
            frmPrincipal.txtmsjupdateprecio.Visible = False
            frmPrincipal.PictureBox4.Visible = False
            frmPrincipal.PictureBox4.Refresh()
            Throw New Exception(", dentro de 'Update_Precios': " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads CLRECA for client IDU from CLIENTES. An empty or missing value, and any error, all
    ''' return "0". US_CLRECA is updated as a side effect, except when the error happens before the
    ''' read.
    ''' </summary>
    Private Function Obtener_CLRECA_PList(ByVal IDU As String) As String
        Dim cm1 As New OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim consulta1 As String
        Dim retorno As String = "0"
        Try
            ConectarDBArti()
            cm1.Connection = cnn
            cm1.CommandType = CommandType.Text
            consulta1 = "select CLRECA from CLIENTES WHERE CLCODI=?"
            cm1.CommandText = consulta1
            cm1.Parameters.AddWithValue("@clcodi", IDU)
            System.Windows.Forms.Application.DoEvents()
            dr1 = cm1.ExecuteReader
            Dim exis_usu = dr1.Read
            If exis_usu = True Then
                US_CLRECA = dr1.Item("CLRECA").ToString
            Else
                US_CLRECA = ""
            End If
            dr1.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            If Not US_CLRECA = "" Then
                retorno = US_CLRECA
            Else
                retorno = "0"
            End If
            Return retorno
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return retorno
        Finally
            cm1.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Sets every article's arpre0 to aroo plus the surcharge percentage, written through Jet's
    ''' Format with 'Fixed'. For aroo 200 and RECA "10,5", the comma becomes a dot so Jet parses
    ''' 10.5, giving 200 + 21 = 221. With "0", arpre0 is aroo apart from formatting. The percentage
    ''' is spliced into the SQL text, so it must be a plain number.
    ''' </summary>
    Public Sub Update_PrecioLista(ByVal RECA_Calc_PList As String)
        Dim cm_Update_PrecioLista As New OleDbCommand
        Try
            ConectarDBArti()
            cm_Update_PrecioLista.Connection = cnn
            cm_Update_PrecioLista.CommandType = CommandType.Text
            If Not RECA_Calc_PList = "0" Then
                cm_Update_PrecioLista.CommandText = "update articulo set arpre0=format(aroo+(aroo*" & RECA_Calc_PList.Replace(",", ".") & "/100),'Fixed')"
            Else
                cm_Update_PrecioLista.CommandText = "update articulo set arpre0=format(aroo,'Fixed')"
            End If
            System.Windows.Forms.Application.DoEvents()
            cm_Update_PrecioLista.ExecuteNonQuery()
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Throw New Exception(", dentro de 'Update_PrecioLista': " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString)
        Finally
            cm_Update_PrecioLista.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Resets every article's cost to its list price with ardd 0. Then, if the user has any
    ''' discount rows for families that have articles, it applies them per family: arpre0 221 with
    ''' desdesc 20 gives 221 - 44.2 = 176.8, and ardd records 20. The reset must come first so that
    ''' articles of families without a discount, and discounts removed since the last run, end up at
    ''' list price.
    ''' </summary>
    Public Sub Update_PrecioCosto()
        Dim cm_Update_PrecioCosto As New OleDbCommand
        Dim consulta_DescEspeciales As String
        Dim query_PrecioCosto As String = ""
        consulta_DescEspeciales = "select distinct desflia, DESDESC from descuent  where desclie=? and desflia IN (select distinct arflia from articulo)"
        ' cnn is opened and the adapter is built outside the Try, so a connection failure here
        ' propagates without this method's wrapper message.
        ConectarDBArti()
        Dim dap As New OleDbDataAdapter(consulta_DescEspeciales, cnn)
        dap.SelectCommand.Parameters.AddWithValue("@desclie", US_CODI)
        Dim ds As New DataSet
        Try
            dap.Fill(ds)
            cm_Update_PrecioCosto.Connection = cnn
            cm_Update_PrecioCosto.CommandType = CommandType.Text
            query_PrecioCosto = "update articulo set arpre1=arpre0,ardd=0"
            cm_Update_PrecioCosto.CommandText = query_PrecioCosto
            System.Windows.Forms.Application.DoEvents()
            cm_Update_PrecioCosto.ExecuteNonQuery()
            ' The preliminary query only decides whether the join update runs; its rows are not
            ' used otherwise.
            If ds.Tables(0).Rows.Count > 0 Then
                query_PrecioCosto = "update articulo as up  inner join descuent as d on up.arflia=d.desflia set up.arpre1=format(up.arpre0-(up.arpre0*d.desdesc/100),'Fixed'),up.ardd=d.desdesc where d.desclie=?"
                cm_Update_PrecioCosto.CommandText = query_PrecioCosto
                ' The first statement had no placeholders, so this is the command's only parameter
                ' when the join runs.
                cm_Update_PrecioCosto.Parameters.AddWithValue("@desclie", US_CODI)
                System.Windows.Forms.Application.DoEvents()
                cm_Update_PrecioCosto.ExecuteNonQuery()
            End If
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Throw New Exception(", dentro de 'Update_PrecioCosto': " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString)
        Finally
            cm_Update_PrecioCosto.Dispose()
            ds.Dispose()
            dap.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets arpre2 to the cost plus US_BENEF percent; for example, arpre1 176.8 with benefit 30
    ''' gives 229.84. A benefit of "0" copies the cost, and an empty US_BENEF skips the update
    ''' entirely, leaving arpre2 as it was. As in Update_PrecioLista, a decimal comma is turned into
    ''' a dot before the value is spliced into the SQL.
    ''' </summary>
    Public Sub Update_PrecioSug()
        Dim cm_Update_PrecioSug As New OleDbCommand
        Dim query_PrecioSug As String = ""
        Try
            If Not US_BENEF = "" Then
                ConectarDBArti()
                cm_Update_PrecioSug.Connection = cnn
                cm_Update_PrecioSug.CommandType = CommandType.Text
                If Not US_BENEF = "" And Not US_BENEF = "0" Then
                    query_PrecioSug = "update articulo set arpre2=format(arpre1+(arpre1*" & US_BENEF.Replace(",", ".") & "/100),'Fixed')"
                Else
                    query_PrecioSug = "update articulo set arpre2=format(arpre1,'Fixed')"
                End If
                cm_Update_PrecioSug.CommandText = query_PrecioSug
                System.Windows.Forms.Application.DoEvents()
                cm_Update_PrecioSug.ExecuteNonQuery()
            End If
            If cnn.State = ConnectionState.Open Then cnn.Close()
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Throw New Exception(", dentro de 'Update_PrecioSug': " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString)
        Finally
            cm_Update_PrecioSug.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the client's DESDESC for one family, using the caller's connection, which must
    ''' already be open and is left open; the parameter hides the module-level cnn. No row, an empty
    ''' value or any error returns "0", and US_DESTOTA is set as a side effect.
    ''' </summary>
    Public Function TraerDescFam_Client(ByVal idflia As String, ByVal cnn As OleDbConnection) As String
        Dim cm1 As New OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim consulta1 As String
        Dim retorno As String = "0"

        Try
            cm1.Connection = cnn
            cm1.CommandType = CommandType.Text
            consulta1 = "select DESDESC from descuent  where desclie=? and desflia=?"
            cm1.CommandText = consulta1
            cm1.Parameters.AddWithValue("@desclie", US_CODI)
            cm1.Parameters.AddWithValue("@desflia", idflia)
            dr1 = cm1.ExecuteReader
            Dim existe_descuento = dr1.Read
            If existe_descuento = True Then US_DESTOTA = dr1.Item("DESDESC").ToString Else US_DESTOTA = ""
            dr1.Close()
            If Not US_DESTOTA = "" Then
                retorno = US_DESTOTA
            Else
                retorno = "0"
            End If
            Return retorno
        Catch ex As Exception
            Return retorno
        Finally
            cm1.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Runs any non-query statement on the caller's connection; opening and closing it remain the
    ''' caller's job. Errors are rewrapped with the inner exception text and the message.
    ''' </summary>
    Public Sub EjecutarQuery(ByVal QueryUpdate As String, ByVal cnn As OleDbConnection)
        Dim cm1 As New OleDbCommand
        Try
            cm1.Connection = cnn
            cm1.CommandType = CommandType.Text
            cm1.CommandText = QueryUpdate
            cm1.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception(", dentro de 'EjecutarQuery': " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString)
        Finally
            cm1.Dispose()
        End Try
    End Sub

End Module
