' Keeps the main form's data-side work: it refreshes the local article database from a downloaded
' copy, loads and colours the article grid, fetches product photos, edits the cart table
' Art_Pedidos and exports the order grid to PDF. Article reads use the shared connection cnn,
' opened by ConectarDBArti. Cart writes use cnnU, opened by ConectarDBUsuario. Every routine that
' opens one of these connections closes it again before it returns or rethrows. Inserts and
' updates of cart rows then call funcion_inicial_carrito so the shown cart matches the table. Long
' steps run on the UI thread and call Application.DoEvents or Refresh so the window keeps
' painting.
Imports System.Data.OleDb

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub ActualizarDatosLocalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ActualizarDatosLocalToolStripMenuItem.Click
        Try
            ' The timer animates ProgressBar1 while the copy runs. Application.DoEvents lets the
            ' bar appear before the blocking file work starts.
            Timer1.Start()
            ProgressBar1.Visible = True
            Application.DoEvents()
            If System.IO.File.Exists(ini_ruta_base_descarga) = True Then
                Dim Respuesta As Boolean
                ' UpdateBase replaces the working database file with the downloaded one. Only on
                ' success are the start-up loaders run again, the same ones Inicializacion uses,
                ' except that funcion_inicial gets 1 instead of 0 and the client discount is
                ' reapplied.
                Respuesta = UpdateBase(ini_ruta_base_descarga, ini_ruta_base)
                If Respuesta = True Then
                    Application.DoEvents()
                    Cargar_Usuario()
                    funcion_inicial(1)
                    funcion_inicial_carrito()
                    aplicar_desc_Cliente()
                    lblFechaAct.Text = "Actualizado al  " & FechaActualizacion()
                    MessageBox.Show("Actualizacion Realizada con Exito")
                Else
                    MessageBox.Show("No Se pudo Terminar la Actualizacion entre Bases")
                End If

            Else
                MessageBox.Show("No se encontro en Archivo a actualizar")
            End If
            ' The timer is stopped and the bar hidden on every path, including both failure
            ' messages, so the animation never keeps running.
            Timer1.Stop()
            ProgressBar1.Visible = False
            Application.DoEvents()

        Catch ex As Exception
            Timer1.Stop()
            ProgressBar1.Visible = False
            MessageBox.Show("Error dentro de 'ActualizarDatosLocal': " & ex.Message.ToString())
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ' The bar counts up one step per tick and wraps after 10, so the values go 9, 10, 0, 1,
        ' and so on.
        If Me.ProgressBar1.Value = 10 Then
            ProgressBar1.Value = 0
        Else
            ProgressBar1.Value += 1
        End If
        ProgressBar1.Refresh()
    End Sub

    Private Sub DataGridView1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' The empty Try swallows grid data errors. Because a handler is attached, the grid does
        ' not show its own error dialog for bad cell values.
        Try

        Catch ex As Exception
            MessageBox.Show("Error dentro de 'ActualizarDatosLocal': " & ex.Message.ToString(), "Error inesperado", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub DataGridView1_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Try
            If DataGridView1.RowCount > 0 Then
                AccionGrilla()
            Else
                ' With no rows there is no article to show, so the placeholder image is loaded in
                ' its place.
                ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
            End If

        Catch ex As Exception
            MessageBox.Show("Error en el Sub 'DataGridView1_KeyUp': " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One shared font object is reused for every formatted cell, so none is created per paint.
    ''' </summary>
    Private ReadOnly FuentePrecioSugerido As New Font("Arial", 13, FontStyle.Bold)

    Private Sub DataGridView1_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Column 7 gets the large bold font. Every column from 8 on is painted white on white,
        ' which hides its text while the column stays in the grid.
        If e.ColumnIndex = 7 Then
            e.CellStyle.Font = FuentePrecioSugerido
        ElseIf e.ColumnIndex >= 8 Then
            e.CellStyle.ForeColor = Color.White
            e.CellStyle.BackColor = Color.White
        End If
    End Sub

    Private Sub btnmulti_Click(sender As System.Object, e As System.EventArgs) Handles btnmulti.Click
        Try
            funcion_inicial_carrito()
        Catch ex As Exception
            MessageBox.Show("Error dentro de btnmulti_Click: " & ex.Message.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDescargaimg_Click(sender As System.Object, e As System.EventArgs) Handles btnDescargaimg.Click
        Dim numeroFila As Integer
        ' The row comes from the current cell. Column 6 names the photo folder, and columns 0 and
        ' 1 joined with no separator form the file name. For example, the values X, AB and 12 give
        ' folder X and the files AB12.jpg and AB12_apli.jpg.
        numeroFila = DataGridView1.CurrentCellAddress.Y
        DataGridView1.Columns(6).Visible = True
        Try
            Application.DoEvents()
            My.Computer.Network.DownloadFile("https://fotos.example/FOTOS/" & DataGridView1(6, numeroFila).Value & "/" & DataGridView1(0, numeroFila).Value & "" & DataGridView1(1, numeroFila).Value & ".jpg", "C:\Encendido Mimerel\Encendido Mimerel\imagenes\FOTOS\" & DataGridView1(6, numeroFila).Value & "\" & DataGridView1(0, numeroFila).Value & "" & DataGridView1(1, numeroFila).Value & ".jpg")
            ' The second download fetches the companion image with the _apli suffix. If this one
            ' fails after the first has succeeded, control still goes to the Catch and the
            ' placeholder is shown.
            My.Computer.Network.DownloadFile("https://fotos.example/FOTOS/" & DataGridView1(6, numeroFila).Value & "/" & DataGridView1(0, numeroFila).Value & "" & DataGridView1(1, numeroFila).Value & "_apli.jpg", "C:\Encendido Mimerel\Encendido Mimerel\imagenes\FOTOS\" & DataGridView1(6, numeroFila).Value & "\" & DataGridView1(0, numeroFila).Value & "" & DataGridView1(1, numeroFila).Value & "_apli.jpg")
            ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\FOTOS\" & DataGridView1(6, numeroFila).Value & "\" & DataGridView1(0, numeroFila).Value & "" & DataGridView1(1, numeroFila).Value & ".jpg")
            DataGridView1.Columns(6).Visible = False
            btnDescargaimg.Enabled = False
        Catch ex As Exception
            ' The button is disabled after both success and failure, so each selection gets one
            ' download attempt until something enables it again.
            btnDescargaimg.Enabled = False
            DataGridView1.Columns(6).Visible = False
            ptbImagen.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
        End Try

    End Sub

    Private Sub btnTXT_Click(sender As System.Object, e As System.EventArgs) Handles btnTXT.Click
        Try
            If MessageBox.Show("¿Está de acuerdo en seguir adelante?, El proceso puede durar unos segundos...", "Se va a generar un archivo de Articulos...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The button is disabled and the busy picture shown for the whole export. Refresh
                ' paints the picture at once, because PasarArti_a_TXT blocks the UI thread.
                btnTXT.Enabled = False
                PictureBox2.Visible = True
                PictureBox2.Refresh()
                PasarArti_a_TXT()
                PictureBox2.Visible = False
                btnTXT.Enabled = True
            End If
        Catch ex As Exception
            PictureBox2.Visible = False
            btnTXT.Enabled = True
            MessageBox.Show("Error en Generar Txt de Articulos: " & ex.ToString(), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Streams the FTP file in 2 KB blocks until Read returns 0. FileMode.Create truncates any
    ''' existing file at NewFileName. Any failure closes that file and returns False.
    ''' </summary>
    Private Function DescargaArchivo(Filename As String, NewFileName As String, UserNameFtp As String, _
                         PassFTP As String, URI As String) As Boolean
        Dim ftpReq As System.Net.FtpWebRequest
        ' The request address is URI and Filename joined by a slash, so URI must not end with one.
        ftpReq = DirectCast(System.Net.WebRequest.Create(URI & "/" & Filename), System.Net.FtpWebRequest)
        Application.DoEvents()
        ftpReq.Credentials = New System.Net.NetworkCredential(UserNameFtp, PassFTP)
        ftpReq.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        Dim fs As System.IO.FileStream = Nothing

        Try
            Application.DoEvents()
            Dim ftpResp As System.Net.FtpWebResponse = _
            DirectCast(ftpReq.GetResponse(), System.Net.FtpWebResponse)
            Dim ftpStream As System.IO.Stream = ftpResp.GetResponseStream
            Application.DoEvents()
            ' The local file is created only after the server has answered. A failed request
            ' therefore leaves any existing NewFileName untouched.
            fs = New System.IO.FileStream(NewFileName, System.IO.FileMode.Create)
            Dim buffer(2047) As Byte
            Dim ret As Integer = 0
            'do while for write the buffer
            Application.DoEvents()
            Do
                Application.DoEvents()
                ' The last pass reads 0 bytes and writes 0 bytes, which does nothing and ends the
                ' loop.
                ret = ftpStream.Read(buffer, 0, buffer.Length)
                Application.DoEvents()
                fs.Write(buffer, 0, ret)
            Loop Until ret = 0
            Application.DoEvents()
            ftpStream.Close()
            fs.Flush()
            fs.Close()
            ftpStream.Close()
            ftpResp.Close()
            Return True
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
    End Function

    Public Function Iniciar_Actualizacion(ByVal Path_Origen As String, ByVal Path_Destino As String) As Boolean
        Try
            ' Dir returns the file name when Path_Destino exists and an empty string when it
            ' doesn't. Len turns that into nonzero (True) or 0 (False).
            If Len(Dir(Path_Destino, FileAttribute.Normal)) Then
                ' The old file is deleted first because CopyFile without the overwrite flag fails
                ' when the destination exists. Any failure, even after the delete, returns False.
                My.Computer.FileSystem.DeleteFile(Path_Destino)
                My.Computer.FileSystem.CopyFile(Path_Origen, Path_Destino)
                Return True
            Else
                My.Computer.FileSystem.CopyFile(Path_Origen, Path_Destino)
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every process whose name equals Application.ProductName is ended, except the calling one.
    ''' </summary>
    Private Sub DetectarAplicacion()
        Try
            Dim pActual As System.Diagnostics.Process
            Dim pListado As System.Diagnostics.Process()

            pListado = Process.GetProcesses
            For Each pActual In pListado
                If Not pActual Is Nothing Then
                    ' Matching is by process name against Application.ProductName. The Id check
                    ' keeps the calling instance alive. If one Kill throws, the Catch wraps the
                    ' message and the rest of the list is not visited.
                    If pActual.ProcessName = Application.ProductName And pActual.Id <> System.Diagnostics.Process.GetCurrentProcess.Id Then
                        pActual.Kill()
                    End If
                End If
            Next
        Catch ex As Exception
            Throw New Exception("Error en la accion 'DetectarAplicacion': " & ex.Message.ToString())
        End Try
    End Sub

    Private Sub Funcion_Ofertas()
        Dim SDA As New OleDbDataAdapter
        Try
            ConectarDBArti()
            ' CargarComboFamilias is called with "." before the grid is filled.
            CargarComboFamilias(".")
            ' Only articles with a nonzero ARTT are returned. The inner join also drops articles
            ' whose arprov has no match in proveedo. The grid columns come out as Codigo 0, Marca
            ' 1, Descripcion 2, Precio de Lista 3, Modelos 4, arprov 5, arubic1 6 and familia 7.
            SDA = New OleDbDataAdapter("SELECT  a.arterc as Codigo, A.ARMARC as Marca, a.ardesc as Descripcion,  a.ARTT as 'Precio de Lista' ,  a.armode as Modelos, a.arprov , a.arubic1, a.arflia as familia  from articulo as a  inner join proveedo as p on p.prcodi=a.arprov  WHERE a.ARTT <> 0 order by a.arterc asc", cnn)
            Dim data As New DataSet
            SDA.Fill(data)
            DataGridView1.DataSource = data.Tables(0)
            DataGridView1.Refresh()
            SeleccionarGrilla()

            If cnn.State = ConnectionState.Open Then cnn.Close()

        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            ' The connection is closed before rethrowing, so callers get a wrapped message and no
            ' connection left open.
            Throw New Exception("Error en la Funcion 'Funcion_Ofertas' " & ex.Message)

        Finally
            SDA.Dispose()
        End Try
    End Sub

    Private Sub Pintar_Ofertas()
        ' The whole grid's default style is changed. CellFormatting still overrides column 7's
        ' font and the white columns from 8 on.
        DataGridView1.DefaultCellStyle.BackColor = Color.Red
        DataGridView1.DefaultCellStyle.ForeColor = Color.White
        DataGridView1.Refresh()
        ' In the Funcion_Ofertas layout, columns 6 and 7 are arubic1 and familia, which stay
        ' hidden in both colour modes.
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
    End Sub

    Private Sub Despintar_Ofertas()
        DataGridView1.DefaultCellStyle.BackColor = Color.White
        DataGridView1.DefaultCellStyle.ForeColor = Color.Black
        DataGridView1.Refresh()
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
    End Sub

    Private Function FechaActualizacion() As String
        Dim Cmm As New OleDbCommand
        Try
            ConectarDBArti()
            Cmm.Connection = cnn
            Cmm.CommandType = CommandType.Text
            ' Sorting arpp in descending order and taking the top row gives the latest value of
            ' that column.
            Cmm.CommandText = "select top 1 arpp from articulo order by arpp desc"
            Dim Reader As OleDbDataReader
            Reader = Cmm.ExecuteReader
            If Reader.Read = True Then
                Dim fechas As Date
                fechas = CDate(Reader.Item("arpp").ToString)
                ' The date is reformatted as day/month/four-digit year. If the table has no rows,
                ' the field fecha keeps whatever value it held before.
                fecha = fechas.ToString("dd/MM/yyyy")
            End If
            Reader.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return fecha
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            ' On any error the caller gets an empty string, so the label shows only "Actualizado
            ' al".
            Return String.Empty
        Finally
            Cmm.Dispose()
        End Try
    End Function

    Private Function EliminarItemCarro(item As Integer) As Boolean
        Dim Cmm As New OleDbCommand
        Try
            ConectarDBUsuario()
            Cmm.Connection = cnnU
            Cmm.CommandType = CommandType.Text
            ' The key nº comes from an Integer, so only a number is inserted. The function returns
            ' True even when no row matches.
            Cmm.CommandText = "DELETE from Art_Pedidos where nº=" & item.ToString
            Cmm.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return True
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return False
        Finally
            Cmm.Dispose()
        End Try
    End Function

    Private Function EliminarItemsCarro() As Boolean
        Dim Cmm As New OleDbCommand
        Try
            ConectarDBUsuario()
            Cmm.Connection = cnnU
            Cmm.CommandType = CommandType.Text
            ' With no WHERE clause every cart row is removed.
            Cmm.CommandText = "DELETE from Art_Pedidos"
            Cmm.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return True
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return False
        Finally
            Cmm.Dispose()
        End Try
    End Function

    Private Sub articulo_a_Pedido(cod As String, mar As String, des As String, pun As Decimal, Cantidad As String, pt As Decimal)
        Dim Cmm As New OleDbCommand
        Try
            ConectarDBUsuario()
            Cmm.Connection = cnnU
            Cmm.CommandType = CommandType.Text
            ' OleDb ignores parameter names and binds the ? markers by position, so the
            ' AddWithValue calls must stay in the order of the column list.
            Cmm.CommandText = "INSERT INTO Art_Pedidos ( ARTERC, ARMARC, ARDESC, ARNN, ARCANT, ARTOTAL )  values(?,?,?,?,?,?)"
            Cmm.Parameters.AddWithValue("@arterc", cod)
            Cmm.Parameters.AddWithValue("@armarc", mar)
            Cmm.Parameters.AddWithValue("@ardesc", des)
            ' Unit price and total are sent as text made by Decimal.ToString, so their format
            ' follows the current culture.
            Cmm.Parameters.AddWithValue("@arnn", pun.ToString)
            Cmm.Parameters.AddWithValue("@arcant", Cantidad)
            Cmm.Parameters.AddWithValue("@artotal", pt.ToString)
            Cmm.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            funcion_inicial_carrito()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ' The cart is reloaded even on failure, so the screen shows the table's real contents
            ' before the error is rethrown.
            funcion_inicial_carrito()

            Throw New Exception("," & "Error dentro de 'articulo_a_Pedido'" & ex.Message.ToString())
        Finally
            Cmm.Dispose()
        End Try
    End Sub

    Private Sub Update_item(item As Long, can As String, pu As Decimal)
        Dim Cmm As New OleDbCommand
        ' The total is computed before the Try. For example, pu 12.50 and can "3" give "37.50". A
        ' non-numeric can throws here, so the caller gets the raw exception and the cart is not
        ' reloaded.
        Dim total As String = (pu * Convert.ToInt32(can)).ToString
        ' Only the two values are bound as parameters. The row key is added into the text from a
        ' Long.
        Dim sql As String = "UPDATE Art_Pedidos SET arcant=?,artotal=? where nº=" & item.ToString
        Try
            ConectarDBUsuario()
            Cmm.Connection = cnnU
            Cmm.CommandType = CommandType.Text
            Cmm.CommandText = sql
            Cmm.Parameters.AddWithValue("@arcant", Convert.ToInt32(can))
            Cmm.Parameters.AddWithValue("@artotal", total)
            Cmm.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            funcion_inicial_carrito()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            funcion_inicial_carrito()

            Throw New Exception("," & "Error dentro de 'Update_item'" & ex.Message.ToString())
        Finally
            Cmm.Dispose()
        End Try
    End Sub

    Public Sub ExportarDatosPDF(ByVal document As iTextSharp.text.Document)
        ' The table has ColumnCount − 2 columns because grid columns 0 and 4 are skipped in both
        ' the header and the body loops.
        Dim tabla As New iTextSharp.text.pdf.PdfPTable(gridPedidos.ColumnCount - 2)
        Dim tamanoColumnas As Single()
        tabla.DefaultCell.Padding = 3
        ' The widths array must have exactly as many entries as the table has columns, or
        ' SetWidths fails. GetColumnasSize supplies ColumnCount − 2 entries.
        tamanoColumnas = GetColumnasSize(gridPedidos)
        tabla.SetWidths(tamanoColumnas)
        tabla.WidthPercentage = 100
        tabla.DefaultCell.BorderWidth = 2
        tabla.DefaultCell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER

        Dim ImagenLogo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance("C:\Encendido Mimerel\Encendido Mimerel\imagenes\LogoImpresion2.png")
        ImagenLogo.ScaleAbsoluteWidth(175)
        ImagenLogo.ScaleAbsoluteHeight(55)

        ' With Tahoma as the form font, the family is UNDEFINED, otherwise Courier. The style is
        ' UNDEFINED when the form font is bold (italic for FuentePdf), otherwise NORMAL.
        Dim encabezado As New iTextSharp.text.Paragraph("Reporte de Pedido. Código Cliente " & US_CODI, New iTextSharp.text.Font(If(Me.Font.Name = "Tahoma", iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.COURIER), 14, If(Me.Font.Bold = True, iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.NORMAL)))
        Dim FechaPedido As New iTextSharp.text.Phrase("Realizado la fecha : " & Now, New iTextSharp.text.Font(If(Me.Font.Name = "Tahoma", iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.COURIER), 10, If(Me.Font.Bold = True, iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.NORMAL)))
        Dim FuentePdf As New iTextSharp.text.Font(If(Me.Font.Name = "Tahoma", iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.COURIER), 8, If(Me.Font.Italic = True, iTextSharp.text.Font.UNDEFINED, iTextSharp.text.Font.NORMAL))

        For B As Integer = 0 To gridPedidos.ColumnCount - 1
            If Not (B = 0) And Not (B = 4) Then
                tabla.AddCell(New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Paragraph(gridPedidos.Columns(B).HeaderText, FuentePdf)))

            End If
        Next
        ' One header row means the column titles repeat at the top of every page the table spans.
        ' Data cells then get a thinner border than the header.
        tabla.HeaderRows = 1
        tabla.DefaultCell.BorderWidth = 1

        For a As Integer = 0 To gridPedidos.RowCount - 1
            For b As Integer = 0 To gridPedidos.ColumnCount - 1
                If Not (b = 0) And Not (b = 4) Then
                    ' Each included cell must hold a value, because calling ToString on a missing
                    ' value throws and aborts the export.
                    tabla.AddCell(New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Paragraph(gridPedidos(b, a).Value.ToString, FuentePdf)))
                End If
                PictureBox1.Refresh()

            Next

            ' CompleteRow pads an unfinished last row with default cells.
            tabla.CompleteRow()
        Next

        ' Logo, heading, date and table are added only after the whole table is built. The caller
        ' must pass a document that is already open.
        document.Add(ImagenLogo)
        document.Add(encabezado)
        document.Add(FechaPedido)
        document.Add(tabla)
    End Sub

    Public Function GetColumnasSize(ByVal dg As DataGridView) As Single()
        'Obtengo las columnas del DataGridView
        Dim values As Single() = New Single(dg.ColumnCount - 3) {}
        'Asigno el tamaño por defecto a las columnas del grid a la tabla PDF
        values(0) = 95
        values(1) = 95
        ' The widths are relative. The third printed column, grid column 2, gets 500 of a total of
        ' 1025.
        values(2) = 500
        values(3) = 145
        values(4) = 95
        values(5) = 95
        Return values
    End Function

    Private Function ValidaEMail(EMail As String) As Boolean
        If Not EMail.Contains("@") Then Return False
        Dim partesMail As String() = EMail.Split("@")
        If Not partesMail.Length = 2 Then Return False
        If Not partesMail(1).Contains(".") Or partesMail(1).Length < 3 Then Return False
        Return True
    End Function

    Private Function UpdateBase(Origen As String, Destino As String) As Boolean
        Try

            ' cnn is closed before the file is replaced, so an open connection does not hold the
            ' file while Destino is deleted, when Destino is its database.
            If cnn.State = ConnectionState.Open Then cnn.Close()
            If System.IO.File.Exists(Destino) = True Then
                ' File.Copy does not overwrite, so an existing destination is deleted first. Any
                ' exception returns False, and the caller then reports that the update could not
                ' finish.
                System.IO.File.Delete(Destino)
                System.IO.File.Copy(Origen, Destino)
                Return True
            Else
                System.IO.File.Copy(Origen, Destino)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub Inicializacion()
        Try
            Application.DoEvents()
            ' The configuration is read before any loading step runs. Any failure is rethrown with
            ' a message that starts with a comma, the same pattern the cart routines use.
            LeerConfig()
            Cargar_Usuario()
            funcion_inicial(0)
            funcion_inicial_carrito()
            lblFechaAct.Text = "Actualizado al  " & FechaActualizacion()
            ' Only the drop-down list is widened to 250; the combo box itself keeps its width.
            cmbFamilias.DropDownWidth = 250
        Catch ex As Exception
            Throw New Exception(", dentro de 'Inicializacion': " & ex.Message.ToString())
        End Try
    End Sub

    Private Sub btnActualizar_Click(sender As System.Object, e As System.EventArgs) Handles btnActualizar.Click

        If MessageBox.Show("¿Está de acuerdo en seguir adelante?, El proceso puede durar unos segundos...", "Va a Descargar la última Versión de Articulos disponibles...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The FTP update starts only after the user confirms.
            ActualizacionXFTP()
        End If

    End Sub

End Class
