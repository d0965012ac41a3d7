Imports System.IO
Imports System.Net.Mail
Imports System.Data.OleDb
Imports ADODB
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Downloads the update file over FTP, runs it with the argument "Update", and, once the user
    ''' confirms, merges the database at ini_ruta_base_descarga into ini_ruta_base through
    ''' UpdateBase. It then reloads user data, prices, the catalogue grid and the cart. ProgressBar1
    ''' and Timer1 are switched on for the whole run and switched off again on both the normal path
    ''' and the Catch.
    ''' </summary>
    Private Sub ActualizacionXFTP()
        ' The worker hands the cart reload to the window's thread, the only one that may touch its controls.
        Dim proceso_masivo As New System.Threading.Thread(Sub() BeginInvoke(New MethodInvoker(AddressOf funcion_inicial_carrito)))
        Dim procesado As Boolean
        Try
            Application.DoEvents()
            Timer1.Start()
            ProgressBar1.Visible = True
            ' The local copy goes to the Descargas folder under the same name as the remote file.
            ' All FTP values are ini_ fields filled by LeerConfig, so LeerConfig must have run
            ' before this.
            procesado = DescargaArchivo(ini_arch_ftp, "C:\Encendido Mimerel\Encendido Mimerel\Descargas\" + ini_arch_ftp, ini_usu_ftp, ini_pass_ftp, ini_ruta_ftp)
            If procesado = True Then
                ' Process.Start does not wait for the launched program. The Yes/No question below
                ' can therefore appear while that program is still running.
                Process.Start("C:\Encendido Mimerel\Encendido Mimerel\Descargas\" + ini_arch_ftp, "Update")
                If MessageBox.Show("¿Desea seguir adelante?...", "Actualizacion Masiva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The merge needs the file at ini_ruta_base_descarga. If it is absent, nothing
                    ' is changed and only a message is shown.
                    If IO.File.Exists(ini_ruta_base_descarga) Then
                        Dim actualizado As Boolean
                        actualizado = UpdateBase(ini_ruta_base_descarga, ini_ruta_base)
                        If actualizado = True Then
                            Application.DoEvents()
                            ' These reloads run only after UpdateBase reported success, so each
                            ' one reads the merged base.
                            Cargar_Usuario()
                            Update_Precios()
                            funcion_inicial(1)
                            ' BeginInvoke does not wait, so funcion_inicial_carrito runs later,
                            ' when the window's message loop gets to it. An exception it throws
                            ' surfaces there and is not caught by this method's Catch.
                            proceso_masivo.Start()
                            lblFechaAct.Text = "Actualizado al  " + FechaActualizacion()
                            ' Clears the alert that BuscarActualizacionDisponible shows when the
                            ' server file is newer.
                            lblAlertaUpdate.Visible = False
                        Else
                            MessageBox.Show("No Se pudo Terminar la Actualizacion entre Bases")
                        End If
                    Else
                        MessageBox.Show("No se encontro en Archivo a actualizar")
                    End If
                End If
            Else
                MessageBox.Show("No se Pudo descargar el archivo de Actualizacion")
            End If
            Application.DoEvents()
            ProgressBar1.Visible = False
            Timer1.Stop()
        Catch ex As Exception
            ProgressBar1.Visible = False
            Timer1.Stop()
            MessageBox.Show("Error dentro de Menu:Archivo-->Actualizar Base" + ex.Message, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Shows the articles whose arcuar equals numL, joined to their supplier, in DataGridView1.
    ''' numL is an Integer, so its text inside the SQL can only be digits and a sign. No
    ''' ConectarDBArti call is made here; Fill opens cnn itself if it is closed.
    ''' </summary>
    Private Sub Filtrar_x_linea(ByVal numL As Integer)
        Dim da As New OleDbDataAdapter
        Dim ds As DataSet
        Try
            Application.DoEvents()
            da = New OleDbDataAdapter("SELECT  a.arterc as Codigo, A.ARMARC as Marca, a.ardesc as Descripcion, a.armode as Modelos, a.aroo as Precio , a.arprov, a.arobse, a.arubic1  from articulo as a  inner join proveedo as p on p.prcodi=a.arprov  where a.arcuar='" + numL.ToString + "' order by a.arterc asc", cnn)
            ds = New DataSet
            Application.DoEvents()
            da.Fill(ds)
            Application.DoEvents()
            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.Refresh()
            ' Columns 6 and 7 are arobse and arubic1, counting from zero in the SELECT order. They
            ' stay in the bound table but are hidden from view.
            DataGridView1.Columns(6).Visible = False
            DataGridView1.Columns(7).Visible = False
            SeleccionarGrilla()
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If

        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
            ' Only the message text is carried into the new exception, so the original exception
            ' type and stack trace do not reach the caller.
            Throw New Exception(", error dentro de la funcion 'Filtrar_x_linea': " + ex.Message.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Writes every article that has a matching family to lista_txt.txt as fixed-width lines, then
    ''' opens the file with its associated program. The SQL cuts text fields to 40 characters and
    ''' the code pads each one to 42, so columns stay aligned with at least two spaces between them.
    ''' Example: code "AB1" is padded to 12 characters, then description, observation and model
    ''' follow at 42 each, and the price comes last.
    ''' </summary>
    Private Sub PasarArti_a_TXT()
        Dim da As New OleDbDataAdapter
        Try
            Dim ds As DataSet
            Dim row As DataRow
            ' Declared outside the inner Try so that its Catch can close a half-written file.
            Dim txt As Object = Nothing
            '/*--------------------------------------------------------*/
            Try
                ConectarDBArti()
                da = New OleDbDataAdapter("SELECT iif(isnull(a.arterc),0,a.arterc) as arterc, mid(iif(isnull(a.ardesc),0,a.ardesc),1,40) as ardesc, mid(iif(isnull(a.armode),0,a.armode),1,40) as armode, mid(iif(isnull(a.arobse),0,a.arobse),1,40) as arobse,  iif(isnull(a.arpre0),0,a.arpre0) as arpre0 from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI) order by a.arterc asc", cnn)
                ds = New DataSet
                da.Fill(ds, "articulo")
                'Creamos el archivo txt
                '**********COMIENZA CREACION DEL TXT

                Dim objFS As Object
                ' FileSystemObject is used through COM late binding. Passing True to
                ' CreateTextFile overwrites an existing lista_txt.txt.
                objFS = CreateObject("Scripting.FileSystemObject")

                'Creamos el archivo lista_txt.txt en la carpeta de descargas
                txt = objFS.CreateTextFile("C:\Encendido Mimerel\Encendido Mimerel\Descargas\lista_txt.txt", True)
                PictureBox2.Refresh()
                'con el objeto obtenido tenemos
                'el archivo txt listo para escribir
                'ya solo nos queda escribirlo y cerrarlo

                'Recorremos la tabla(ds) con el bucle para escribir
                For Each row In ds.Tables("articulo").Rows
                    ' The loop runs on the window's thread, so PictureBox2 is repainted by hand
                    ' while the rows are written.
                    PictureBox2.Refresh()
                    txt.WriteLine(row.Item("arterc").PadRight(12, " ") + row.Item("ardesc").PadRight(42, " ") + row.Item("arobse").PadRight(42, " ") + row.Item("armode").PadRight(42, " ") + row.Item("arpre0").ToString())
                Next row

                'Una vez escrito el archivo lo cerramos

                txt.Close()
                ds.Dispose()
                If System.IO.File.Exists("C:\Encendido Mimerel\Encendido Mimerel\Descargas\lista_txt.txt") Then
                    Process.Start("C:\Encendido Mimerel\Encendido Mimerel\Descargas\lista_txt.txt")
                End If
                If cnn.State = ConnectionState.Open Then
                    cnn.Close()
                End If

            Catch ex As Exception
                If cnn.State = ConnectionState.Open Then
                    cnn.Close()
                End If
                ' Closing here releases the file handle when a row fails partway through the loop.
                If txt IsNot Nothing Then txt.Close()
                Throw New Exception(", dentro de 'PasarArti_a_TXT': " + ex.Message.ToString())
            End Try

        Finally
            ' The outer Finally disposes the adapter on every path, including the rethrow from the
            ' inner Catch.
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbFamilias with distinct family descriptions. "." selects all families. Any other
    ''' value keeps only the families that have at least one article with that arprim.
    ''' </summary>
    Private Sub CargarComboFamilias_x_arprim(ByVal Xarprim As String)
        Dim da As New OleDbDataAdapter
        Application.DoEvents()
        If Xarprim = "." Then
            da = New OleDbDataAdapter("SELECT DISTINCT fadesc from familias order by fadesc", cnn)
        Else
            da = New OleDbDataAdapter("SELECT DISTINCT fadesc from familias where FACODI in (select distinct ARFLIA from articulo where arprim = ?) order by fadesc", cnn)
            ' A Nothing argument reaches this branch, because VB compares Nothing as an empty
            ' string, and it is then sent as an empty string.
            da.SelectCommand.Parameters.AddWithValue("?", If(Xarprim, ""))
        End If
        Try
            ' The list is cleared before Fill, so if the query fails the combo is left empty.
            cmbFamilias.Items.Clear()

            Dim ds As DataSet
            Dim row As DataRow

            ds = New DataSet


            Application.DoEvents()
            da.Fill(ds, "familias")

            For Each row In ds.Tables("familias").Rows
                Application.DoEvents()
                ' The raw fadesc values become the items. cmbFamilias.Text then holds exactly what
                ' consultas_Relacionales compares with f.fadesc.
                cmbFamilias.Items.Add(row.Item("fadesc"))
            Next row
            ds.Dispose()
        Catch ex As Exception
            ' ex.ToString is used here, so the message also carries the stack trace.
            Throw New Exception(", dentro de 'CargarComboFamilias': " + ex.ToString)
        Finally
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Neither parameter is read. Every pair of arguments gets and sets the same backing field
    ''' _descargarFichero.
    ''' </summary>
    Private Property DescargarFichero(ByVal p1 As String, ByVal p2 As String) As Boolean
        Get
            Return _descargarFichero
        End Get
        Set(ByVal value As Boolean)
            _descargarFichero = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the articles whose family description contains cmbFamilias.Text, in the same column
    ''' layout as consultas_Relacionales.
    ''' </summary>
    Private Sub consultas_iniciales(ByVal tabla As String)
        Dim ds As New DataSet
        Try
            ConectarDBArti()
            Dim da As New OleDbDataAdapter
            da = New OleDbDataAdapter("SELECT  f.fadesc as Fábrica, a.arterc as Código, a.ardesc as Descripción,  a.armode as Modelo, a.arpre0 as 'P Lista', a.ardd as Descuento, a.arpre1 as 'P Costo', a.arpre2 as 'P Sugerido', a.arflia as Familia,  a.arprov as Marca , a.arubic1  from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI) where f.fadesc like ? order by a.arterc asc", cnn)
            ' The % wildcards on both sides make this a "contains" match. An empty combo gives
            ' "%%", which matches every family.
            da.SelectCommand.Parameters.AddWithValue("?", "%" + cmbFamilias.Text + "%")
            da.Fill(ds)
            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.Refresh()
            da.Dispose()
            SeleccionarGrilla()
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If

        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If

            Throw New Exception(", dentro de 'consultas_iniciales': " + ex.ToString)
        Finally
            ds.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Loads every row of PedidosRealizados from the user database (cnnU) into gridPedidos and sums
    ''' the Total column into lblTotal. Example: totals of 150 and 49.5 give "Total General: 199.5",
    ''' formatted in the current culture. A sum of zero, which includes an empty cart, blanks the
    ''' label.
    ''' </summary>
    Private Sub funcion_inicial_carrito()

        Dim da As New OleDbDataAdapter
        Dim ds As DataSet

        Try
            ConectarDBUsuario()
            Application.DoEvents()
            da = New OleDbDataAdapter("SELECT pr.nº, pr.Codigo, pr.Marca, pr.Descripcion, pr.Observacion, pr.PrecioUnidad, pr.Cantidad, pr.Total from PedidosRealizados as pr", cnnU)
            ds = New DataSet
            Application.DoEvents()
            da.Fill(ds)
            Application.DoEvents()
            gridPedidos.DataSource = ds.Tables(0)
            gridPedidos.Refresh()
            Dim total As Double = 0.0
            If gridPedidos.RowCount > 0 Then
                For indice = 0 To gridPedidos.Rows.Count - 1
                    total = total + Convert.ToDouble(gridPedidos.Rows(indice).Cells(7).Value.ToString)
                Next
            End If
            If total <> 0 Then
                lblTotal.Text = "Total General: " + total.ToString
                lblTotal.Refresh()
            Else
                lblTotal.Text = ""
                lblTotal.Refresh()
            End If
            If cnnU.State = ConnectionState.Open Then
                cnnU.Close()
            End If
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then
                cnnU.Close()
            End If
            Throw New Exception("Error en la Funcion 'funcion_inicial_carrito' " + ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a WHERE clause from cmbFamilias and txtCoincidencia, binds the values as ? parameters
    ''' and fills DataGridView1. An empty combo and "Todas las Fábricas" behave the same way:
    ''' neither filters by family. Each non-empty word typed must appear in the joined code,
    ''' description and model. Example: "foco 60" gives "where (campo like ? AND campo like ?)" with
    ''' the values "%foco%" and "%60%".
    ''' </summary>
    Private Sub consultas_Relacionales()

        Dim da As New OleDbDataAdapter
        Dim sql1 As String = "SELECT  f.fadesc as Fábrica, a.arterc as Código, a.ardesc as Descripción,  a.armode as Modelo, a.arpre0 as 'P Lista', a.ardd as Descuento, a.arpre1 as 'P Costo', a.arpre2 as 'P Sugerido', a.arflia as Familia,  a.arprov as Marca , a.arubic1  from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI)"
        Dim sql2 As String = ""
        ' OleDb binds ? marks by position, so values must be added in the exact order their marks
        ' appear in sql2.
        Dim parametros As New List(Of String)
        Dim ds As DataSet
        Try
            ds = New DataSet
            If cmbFamilias.Text = "" Then
                If txtCoincidencia.Text = "" Then
                    sql2 = " order by a.arterc asc"
                Else
                    ' The & joins the three fields into one text, so a word can also match across
                    ' the boundary between two fields. campo and valor are not declared here, so
                    ' they are form-level fields and keep these values after the call.
                    campo = "a.ARTERC&a.ARDESC&a.ARMODE"
                    valor = txtCoincidencia.Text
                    'dv contine las Diferentes Palabras ingresadas (dv-->DecomVariables) 
                    Dim dv() As String = txtCoincidencia.Text.Split(" ")
                    If dv.Length > 1 Then
                        For indice = 0 To dv.Length - 1
                            If sql2 = "" And dv(indice) <> "" Then
                                sql2 = " where (" + campo + " like ?"
                                parametros.Add("%" + dv(indice) + "%")
                            ElseIf dv(indice) <> "" Then
                                sql2 = sql2 + " AND " + campo + " like ?"
                                parametros.Add("%" + dv(indice) + "%")
                            End If
                        Next
                        ' Closes the parenthesis opened by the first non-empty word.
                        sql2 = sql2 + ")  order by a.arterc asc"
                    Else
                        valor = txtCoincidencia.Text
                        sql2 = " where " + campo + " like ? order by a.arterc asc"
                        parametros.Add("%" + valor + "%")
                    End If
                End If
            ElseIf cmbFamilias.Text = "Todas las Fábricas" Then
                'vacio-->Todas las Fabricas
                If txtCoincidencia.Text = "" Then
                    sql2 = " order by a.arterc asc"
                Else
                    campo = "a.ARTERC&a.ARDESC&a.ARMODE"
                    valor = txtCoincidencia.Text
                    'dv contine las Diferentes Palabras ingresadas (dv-->DecomVariables) 
                    Dim dv() As String = txtCoincidencia.Text.Split(" ")
                    If dv.Length > 1 Then
                        For indice = 0 To dv.Length - 1
                            If sql2 = "" And dv(indice) <> "" Then
                                sql2 = " where (" + campo + " like ?"
                                parametros.Add("%" + dv(indice) + "%")
                            ElseIf dv(indice) <> "" Then
                                sql2 = sql2 + " AND " + campo + " like ?"
                                parametros.Add("%" + dv(indice) + "%")
                            End If
                        Next
                        sql2 = sql2 + ")  order by a.arterc asc"
                    Else
                        valor = txtCoincidencia.Text
                        sql2 = " where " + campo + " like ? order by a.arterc asc"
                        parametros.Add("%" + valor + "%")
                    End If
                End If

            Else
                If txtCoincidencia.Text = "" Then
                    ' Exact equality on the family description, unlike the "contains" match in
                    ' consultas_iniciales.
                    sql2 = " where f.fadesc = ? order by a.arterc asc"
                    parametros.Add(cmbFamilias.Text)
                Else
                    campo = "a.ARTERC&a.ARDESC&a.ARMODE"
                    valor = txtCoincidencia.Text
                    'dv contine las Diferentes Palabras ingresadas (dv-->DecomVariables) 
                    Dim dv() As String = txtCoincidencia.Text.Split(" ")
                    If dv.Length > 1 Then
                        For indice = 0 To dv.Length - 1
                            If sql2 = "" And dv(indice) <> "" Then
                                ' Every word repeats the family test, giving "f.fadesc = ? AND
                                ' (campo like ?) and f.fadesc = ? AND (campo like ?)". For family
                                ' X and "foco 60" the values are X, %foco%, X, %60%.
                                sql2 = " where  f.fadesc =  ? AND (" + campo + " like ?"
                                parametros.Add(cmbFamilias.Text)
                                parametros.Add("%" + dv(indice) + "%")
                            ElseIf dv(indice) <> "" Then
                                sql2 = sql2 + ") and f.fadesc =  ? AND (" + campo + " like ?"
                                parametros.Add(cmbFamilias.Text)
                                parametros.Add("%" + dv(indice) + "%")
                            End If
                        Next

                        sql2 = sql2 + ")  order by a.arterc asc"
                    Else
                        valor = txtCoincidencia.Text
                        sql2 = " where (f.fadesc = ?) AND (" + campo + " like ?) order by a.arterc asc"
                        parametros.Add(cmbFamilias.Text)
                        parametros.Add("%" + valor + "%")
                    End If
                End If
            End If


            If sql2 <> String.Empty Then
                ConectarDBArti()
                da = New OleDbDataAdapter(sql1 + sql2, cnn)
                For Each parametro As String In parametros
                    da.SelectCommand.Parameters.AddWithValue("?", parametro)
                Next
                ' Fill opens cnn if needed. The If just after it closes cnn on the normal path,
                ' and the Catch closes it on failure.
                da.Fill(ds)
                If ds.Tables.Count > 0 Then
                    DataGridView1.DataSource = ds.Tables(0)
                    DataGridView1.Refresh()
                End If

                Application.DoEvents()

                ' With no rows, SeleccionarGrilla is skipped and ptbImagen shows the placeholder
                ' picture instead.
                If DataGridView1.RowCount > 0 Then
                    SeleccionarGrilla()
                Else
                    ptbImagen.Image = System.Drawing.Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\imagenes\SINFOTO.gif")
                End If
                If cnn.State = ConnectionState.Open Then
                    cnn.Close()
                End If
            End If
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
            Throw New Exception(", dentro de 'consultas_relacionadas'" + ex.Message.ToString)
        Finally
            ds.Dispose()
            ' da starts as a parameterless adapter, so it can be disposed even when no query ran.
            da.Dispose()
        End Try
    End Sub

    Private Sub WwwlorsavelcomarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WwwlorsavelcomarToolStripMenuItem1.Click
        ' Opens the address with the system's default handler for web links.
        Process.Start("http://www.vendor.example")
    End Sub
    ''' <summary>
    ''' Reads Config.ini as twelve lines in a fixed order: Emisor, Pass, Host, Port, EnableSsl,
    ''' Receptor, RutaFTP, UsuFTP, PassFTP, ArchFTP, RutaBase, RutaBaseDescarga. Each value starts
    ''' one character after its key. Example: "Port=587" gives Mid(info, 6, 8 - 5) = "587".
    ''' Correo.enviarCorreo later converts that text with CInt.
    ''' </summary>
    Private Sub LeerConfig()
        Dim info As String
        Dim largo As Long
        Dim sr As StreamReader = Nothing
        Try
            If System.IO.File.Exists("C:\Encendido Mimerel\Config.ini") Then
                sr = New StreamReader("C:\Encendido Mimerel\Config.ini")
                info = sr.ReadLine
                If Mid(info, 1, 6) = "Emisor" Then
                    largo = info.Length()
                    ini_emisor_email = (Mid(info, 8, largo - 7))
                End If
                ' Each ReadLine consumes one line whether or not its key matches. A key on the
                ' wrong line is not read, and its ini_ field keeps its previous value.
                info = sr.ReadLine
                If Mid(info, 1, 4) = "Pass" Then
                    largo = info.Length()
                    ini_pass_email = (Mid(info, 6, largo - 5))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 4) = "Host" Then
                    largo = info.Length()
                    ini_host_email = (Mid(info, 6, largo - 5))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 4) = "Port" Then
                    largo = info.Length()
                    ini_port_email = (Mid(info, 6, largo - 5))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 9) = "EnableSsl" Then
                    largo = info.Length()
                    ' Convert.ToBoolean accepts "True" or "False" in any case. Any other text
                    ' throws, and the Catch below closes the reader and rethrows.
                    ini_enable_ssl = System.Convert.ToBoolean(Mid(info, 11, largo - 10))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 8) = "Receptor" Then
                    largo = info.Length()
                    ini_receptor_email = (Mid(info, 10, largo - 9))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 7) = "RutaFTP" Then
                    largo = info.Length()
                    ini_ruta_ftp = (Mid(info, 9, largo - 8))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 6) = "UsuFTP" Then
                    largo = info.Length()
                    ini_usu_ftp = (Mid(info, 8, largo - 7))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 7) = "PassFTP" Then
                    largo = info.Length()
                    ini_pass_ftp = (Mid(info, 9, largo - 8))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 7) = "ArchFTP" Then
                    largo = info.Length()
                    ini_arch_ftp = (Mid(info, 9, largo - 8))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 8) = "RutaBase" Then
                    largo = info.Length()
                    ini_ruta_base = (Mid(info, 10, largo - 9))
                End If
                info = sr.ReadLine
                If Mid(info, 1, 16) = "RutaBaseDescarga" Then
                    largo = info.Length()
                    ini_ruta_base_descarga = (Mid(info, 18, largo - 17))
                End If
                sr.Close()
            Else
                ' A missing file produces only this notice and no exception. Every ini_ field
                ' keeps whatever value it already had.
                MessageBox.Show("No se encuentra el archivo de Configuración." + vbNewLine + "La opción de Actualización y envio de Pedido," + vbNewLine + "no funcionaran correctamente", "Sin info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            ' Closes the reader when a line fails partway through, so the file is not left open.
            If sr IsNot Nothing Then sr.Close()
            Throw New Exception("Error dentro del proceso 'LeerConfig': " + ex.Message.ToString())
        End Try
    End Sub
End Class
