' Runs the main catalogue window's order cart: picking a product from the catalogue grid adds it
' to the Art_Pedidos table in the user database or changes its quantity, and the cart grid lets
' the user change a quantity, delete one item or empty the cart. Each change to the cart ends in
' funcion_inicial_carrito, which reloads the cart and its running total. The cart can be exported
' to a PDF, or turned into a PDF that is e-mailed and then cleared from the cart. Database calls
' share the cnnU connection, which ConectarDBUsuario opens and each method closes before it
' returns or rethrows.
Option Strict Off
Imports System
Imports System.Data
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports System.IO


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The image-name array is dropped when the form closes, so its contents do not outlive the
    ''' window.
    ''' </summary>
    Private Sub frmPrincipal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Restablezco Memoria de Imagenes
        vectornomfoto = Nothing
    End Sub


    Private Sub frmPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' band_Carga is True only while Inicializacion and the update check run, and it is reset
        ' on both the normal and the error path so it never stays set after loading.
        Try
            ' Lets pending window messages run so the form can paint before the slower start-up
            ' work begins.
            Application.DoEvents()
            band_Carga = True
            Inicializacion()
            Application.DoEvents()
            BuscarActualizacionDisponible()
            band_Carga = False
        Catch ex As Exception
            band_Carga = False
            MessageBox.Show("Error en la Funcion Principal Iniciación: " & ex.Message, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        Try
            ' With rows present, the selected row drives AccionGrilla; with an empty grid the
            ' placeholder picture is shown instead.
            If DataGridView1.RowCount > 0 Then
                Call AccionGrilla()
            Else
                ' Image.FromFile throws if the placeholder file is missing, and the catch below
                ' turns that into a message.
                ptbImagen.Image = System.Drawing.Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
            End If
        Catch ex As Exception
            MessageBox.Show("Error en acción Selección Item en grilla: " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ptbImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ptbImagen.Click
        Try
            ' The zoom form gets the same Image object that is shown here, not a copy, and is
            ' opened modeless.
            frmImagen.ptbImagen.Image = ptbImagen.Image
            frmImagen.Show()
        Catch ex As Exception
            MessageBox.Show("Error en 'ZOOM Foto': " & ex.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ActualizarBasesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActualizarBasesToolStripMenuItem.Click
        ' The download only starts after an explicit Yes; No does nothing.
        If MessageBox.Show("¿Está de acuerdo en seguir adelante?, El proceso puede durar unos segundos...", "Va a Descargar la última Versión de Articulos disponibles...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ActualizacionXFTP()
        End If
    End Sub

    Private Sub btnEliminarItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminarItem.Click
        Try
            Dim index As Integer
            Dim idChange As Integer
            ' If no cell is selected, CurrentCell is Nothing and the catch reports the error and
            ' disables the button.
            index = gridPedidos.CurrentCell.RowIndex
            idChange = Convert.ToInt32(gridPedidos(0, index).Value)
            ' Column 0 holds the cart record id; a value of zero or less skips the delete and the
            ' reload, but the button is still disabled below.
            If idChange > 0 Then
                If MessageBox.Show("¿Desea Eliminar el item nº: " & gridPedidos(0, index).Value.ToString & ", Codigo: " & gridPedidos(1, index).Value.ToString & "?", "Confirmar acción", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If EliminarItemCarro(idChange) = True Then
                        MessageBox.Show("Se elimino Correctamente el item nº: " & gridPedidos(0, index).Value.ToString & ", Codigo: " & gridPedidos(1, index).Value.ToString, "Acción Correcta", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("No se elimino el item nº: " & gridPedidos(0, index).Value.ToString & ", Codigo: " & gridPedidos(1, index).Value.ToString, "Acción Incompleta", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                ' The cart reloads whether the user confirmed or not, so the grid reflects the
                ' table after any answer.
                Call funcion_inicial_carrito()
            End If
            ' The button stays disabled after each attempt until the user clicks the cart grid
            ' again, which re-enables it.
            btnEliminarItem.Enabled = False
        Catch ex As Exception
            btnEliminarItem.Enabled = False
            MessageBox.Show("Error dentro de acción Eliminar Item: " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gridPedidos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPedidos.Click
        btnEliminarItem.Enabled = True
    End Sub

    Private Sub btnVaciarCarro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVaciarCarro.Click
        Try
            If gridPedidos.RowCount > 0 Then
                If MessageBox.Show("¿Desea Eliminar todos los registros?", "Confirmar acción", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The success message depends only on EliminarItemsCarro returning True.
                    If EliminarItemsCarro() = True Then
                        MessageBox.Show("Se eliminaron Correctamente los registros", "Acción Correcta", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("No se eliminaron los registros", "Acción Incompleta", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Else
                MessageBox.Show("No hay registros", "Peticion denegada", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Runs on every path that does not throw, including the empty-cart message, so the
            ' grid and total are always reloaded.
            Call funcion_inicial_carrito()
        Catch ex As Exception
            MessageBox.Show("Error dentro de la acción Vaciar Carro: " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        frmDatosUsuario.ShowDialog()
    End Sub

    Private Sub DescPorMarcaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescPorMarcaToolStripMenuItem.Click

    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        Try
            If DataGridView1.RowCount > 0 Then
                ' The single-click action runs first, so the row's details are refreshed before
                ' the quantity prompt.
                Call AccionGrilla()
                '------------------ACCION------------------------------
                Dim index As Integer
                index = DataGridView1.CurrentCell.RowIndex
                Dim idChange As String

                ' InputBox returns an empty string on Cancel, and IsNumeric rejects it, so
                ' cancelling shows the numeric-value warning.
                idChange = InputBox("Ingrese la cantidad Solicitada", "Agregar Pieza " & DataGridView1(1, index).Value.ToString & " Marca " & DataGridView1(0, index).Value.ToString, "1")
                If IsNumeric(idChange) Then
                    ' Column 1 is the product code used as the cart key; a new code is inserted,
                    ' an existing one is only changed after a Yes.
                    If ExisteArticuloPedido(DataGridView1(1, index).Value.ToString) = False Then
                        ' Total is unit price (column 6) times quantity; a price of 12.50 and
                        ' quantity "3" give 37.50. A value such as "2.5" passes IsNumeric but
                        ' Convert.ToInt32 throws on it, and the catch shows the error without
                        ' inserting.
                        articulo_a_Pedido(DataGridView1(1, index).Value.ToString, DataGridView1(0, index).Value.ToString, DataGridView1(2, index).Value.ToString, Convert.ToDecimal(DataGridView1(6, index).Value), idChange, Convert.ToDecimal(DataGridView1(6, index).Value) * Convert.ToInt32(idChange))
                    Else
                        If MessageBox.Show("¿Desea cambiar la cantidad, por la actual?", "USTED YA PIDIÓ ESTE ARTICULO...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' Only the price, quantity and total are rewritten; the brand and
                            ' description columns passed on insert are not touched.
                            articulo_a_Pedido_Update(DataGridView1(1, index).Value.ToString, Convert.ToDecimal(DataGridView1(6, index).Value), idChange, Convert.ToDecimal(DataGridView1(6, index).Value) * Convert.ToInt32(idChange))
                        End If
                    End If
                Else
                    MessageBox.Show("Debe ingresar valores numericos", "Dato no Valida", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                ptbImagen.Image = System.Drawing.Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
            End If
        Catch ex As Exception
            MessageBox.Show("Error dentro de la accion 'Doble Click de la grilla': " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one Art_Pedidos row has ARTERC equal to the code, by reading the
    ''' first row of a parameterised query.
    ''' </summary>
    Private Function ExisteArticuloPedido(ByVal pCod As String) As Boolean
        Dim cmd As New OleDbCommand
        Using cmd
            Dim Reader As OleDbDataReader
            Dim _resultado As Boolean = False
            Try
                ConectarDBUsuario()
                cmd.Connection = cnnU
                cmd.CommandType = CommandType.Text
                Dim sel As String = "select arterc from Art_Pedidos " & _
                                    " where ARTERC=?"
                cmd.CommandText = sel
                ' OleDb binds parameters by position, so this single value fills the single "?" in
                ' the query.
                cmd.Parameters.AddWithValue("?", pCod)
                Reader = cmd.ExecuteReader()
                If Reader.Read() Then
                    _resultado = True
                End If
                ' The reader is closed only inside this branch, after the connection.
                If cnnU.State = ConnectionState.Open Then
                    cnnU.Close()
                    Reader.Close()
                End If
                Return _resultado
            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then
                    cnnU.Close()
                End If
                ' An error during the lookup reaches the caller, which then inserts nothing.
                Throw New Exception(",Error dentro de 'ExisteArticuloPedido'" & ex.Message.ToString)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Updates every Art_Pedidos row whose ARTERC matches the code, then reloads the cart on both
    ''' success and failure before any error is rethrown.
    ''' </summary>
    Private Sub articulo_a_Pedido_Update(ByVal cod As String, ByVal pun As Decimal, ByVal Cantidad As String, ByVal pt As Decimal)
        Dim cmd As New OleDbCommand
        Using cmd
            Try
                ConectarDBUsuario()
                cmd.Connection = cnnU
                cmd.CommandType = CommandType.Text
                ' Price and total are written with Decimal.ToString, so their text follows the
                ' current culture, while the quantity string is placed into the SQL unquoted and
                ' only the code is a bound parameter.
                cmd.CommandText = "UPDATE Art_Pedidos " & _
                                  "SET ARNN='" & pun.ToString & "', ARCANT=" & Cantidad & ", ARTOTAL='" & pt.ToString & "' " & _
                                  " WHERE ARTERC=?"
                cmd.Parameters.AddWithValue("?", cod)
                cmd.ExecuteNonQuery()
                If cnnU.State = ConnectionState.Open Then
                    cnnU.Close()
                End If
                'Rutina: Carga y Actualiza Valor Total Compra
                Call funcion_inicial_carrito()

            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then
                    cnnU.Close()
                End If
                Call funcion_inicial_carrito()
                ' The rethrown message is prefixed with a comma and carries the original error
                ' text.
                Throw New Exception(",Error dentro de 'articulo_a_Pedido'" & ex.Message.ToString)
            End Try
        End Using
    End Sub

    Private Sub gridPedidos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPedidos.DoubleClick
        Try
            If gridPedidos.RowCount > 0 Then
                '------------------ACCION------------------------------
                Dim index As Integer
                index = gridPedidos.CurrentCell.RowIndex
                ' Column 1 of the cart grid is the product code shown in the prompt title.
                If MessageBox.Show("¿Desea actualizar la  Cantidad?", "Modificar pieza: " & gridPedidos(1, index).Value.ToString, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim idChange As String = 0
                    idChange = InputBox("Ingrese la cantidad", "Modificacion", "1")
                    If IsNumeric(idChange) Then
                        ' With Option Strict Off the string is converted to a number for this
                        ' test; zero or negative quantities are ignored without a message.
                        If idChange > 0 Then
                            Dim md_idreg As Long
                            Dim md_precio As Decimal
                            ' Column 0 is the cart record id and column 5 the unit price passed on
                            ' to Update_item together with the new quantity.
                            md_idreg = Convert.ToInt64(gridPedidos(0, index).Value)
                            md_precio = Convert.ToDecimal(gridPedidos(5, index).Value)

                            Call Update_item(md_idreg, idChange, md_precio)

                        End If
                    Else
                        MessageBox.Show("Debe ingresar valores numericos", "Dato no Valida", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error dentro de la accion 'Doble Click de la grilla': " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSalirSistema_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalirSistema.Click

        ' The second button (No) is the default, so pressing Enter does not close the catalogue.
        If MessageBox.Show("¿Está de acuerdo?", "Cerrar Catalogo Mimerel", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.ServiceNotification) = DialogResult.Yes Then
            Me.Close()

        End If
    End Sub

    Private Sub btnExportarCarro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportarCarro.Click
        Dim fs As FileStream = Nothing
        Try
            If gridPedidos.RowCount > 0 Then
                ' The button is disabled and the busy label shown while the PDF is written; both
                ' are restored on the success and the error path.
                btnExportarCarro.Enabled = False
                Label2.Visible = True
                Label2.Refresh()
                'Creamos el documento con el tamaño de página tradicional
                Dim doc As New Document(PageSize.A4, 10, 10, 10, 10)
                ' Indicamos donde vamos a guardar el documento
                Dim dra As String = "C:\Encendido Mimerel\Encendido Mimerel\pedidos\Preimpreso " & Modulo.US_CODI & " " & Replace(Replace(DateTime.Now.ToString, "/", "-"), ":", "") & ".pdf" ' Escribimos la ruta en la que queremos guardar el pdf
                ' FileMode.Create overwrites a file with the same name, so two exports within the
                ' same second share one file.
                fs = New FileStream(dra, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                ' The writer must be attached before doc.Open so that content added by
                ' ExportarDatosPDF is written to fs.
                PdfWriter.GetInstance(doc, fs)

                ' Abrimos el documento
                doc.Open()

                Call ExportarDatosPDF(doc)

                ' Cerramos el documento
                doc.Close()
                ' The finished PDF is opened with whatever program the shell associates with .pdf
                ' files.
                Process.Start(dra) ' Aquí ejecutamos nuestro pdf ; iniciamos el proceso 

                Label2.Visible = False
                Label2.Refresh()
                btnExportarCarro.Enabled = True
            Else
                MessageBox.Show("No hay registros", "Peticion denegada", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' On failure the stream is closed here so the file handle is released; on success
            ' doc.Close finishes the document instead.
            If fs IsNot Nothing Then fs.Close()
            Label2.Visible = False
            Label2.Refresh()
            btnExportarCarro.Enabled = True
            MessageBox.Show("No se puede generar el documento PDF.: " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnPedirCarro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPedirCarro.Click
        Dim fs As FileStream = Nothing
        Try
            Application.DoEvents()
            If gridPedidos.RowCount > 0 Then
                ' The same PDF steps as the export are used, with a "Remito" file name, before the
                ' file is mailed and the cart is emptied.
                btnPedirCarro.Enabled = False
                PictureBox1.Visible = True
                Label2.Visible = True
                Label2.Refresh()
                PictureBox1.Refresh()
                'Creamos el documento con el tamaño de página tradicional
                Dim doc As New Document(PageSize.A4, 10, 10, 10, 10)
                ' Indicamos donde vamos a guardar el documento
                Dim dra As String = "C:\Encendido Mimerel\Encendido Mimerel\pedidos\Remito " & Modulo.US_CODI & " " & Replace(Replace(DateTime.Now.ToString, "/", "-"), ":", "") & ".pdf" ' Escribimos la ruta en la que queremos guardar el pdf
                fs = New FileStream(dra, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                PdfWriter.GetInstance(doc, fs)

                ' Abrimos el documento
                doc.Open()

                ' DoEvents around the export keeps the busy picture and label repainting during
                ' the slow work.
                Application.DoEvents()
                Call ExportarDatosPDF(doc)
                Application.DoEvents()

                ' Cerramos el documento
                doc.Close()

                'Proceso Envio de Mail
                Dim emisor As String
                Dim pass As String
                Dim asunto As String
                Dim cuerpo As String
                Dim receptor As String

                ' Sender, password and main recipient come from values held in Modulo.
                emisor = Modulo.ini_emisor_email
                pass = Modulo.ini_pass_email
                asunto = ""
                cuerpo = "Pedido Generado desktop. Código Cliente " & Modulo.US_CODI
                receptor = Modulo.ini_receptor_email
                ' The user's own address is added after a comma only if it is non-empty and passes
                ' ValidaEMail, so an invalid address is silently left out.
                If Modulo.US_EMAIL <> "" Then
                    If ValidaEMail(Modulo.US_EMAIL) = True Then
                        receptor = receptor & "," & Modulo.US_EMAIL
                    End If
                End If

                Application.DoEvents()
                ' The cart is emptied only after this call returns; if sending throws, the catch
                ' restores the UI and the items stay in the cart.
                Correo.enviarCorreo(emisor, pass, asunto, cuerpo, receptor, dra)
                'Carga y Actualiza Valor Total Compra
                EliminarItemsCarro()
                lblTotal.Text = ""
                lblTotal.Refresh()
                Call funcion_inicial_carrito()
                PictureBox1.Visible = False
                Label2.Visible = False
                Label2.Refresh()
                PictureBox1.Refresh()
                btnPedirCarro.Enabled = True
            Else
                MessageBox.Show("No hay registros", "Peticion denegada", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            PictureBox1.Visible = False
            Label2.Visible = False
            Label2.Refresh()
            PictureBox1.Refresh()
            btnPedirCarro.Enabled = True
            MessageBox.Show("Dentro de la accion 'btnPedirCarro_Click': " & ex.Message.ToString(), "Error inesperado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PedidosEnviadosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PedidosEnviadosToolStripMenuItem.Click
        Try
            ' Opens the orders folder in the shell file browser; an error, for example a missing
            ' folder, is shown as a message.
            Process.Start("C:\Encendido Mimerel\Encendido Mimerel\pedidos\")
        Catch ex As Exception
            MessageBox.Show("Dentro de la accion 'Menu-->Ver-->Pedidos Generados': " & ex.Message.ToString(), "Error inesperado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
