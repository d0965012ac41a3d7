' Holds the main form's button, menu and key handlers: showing or hiding the price breakdown,
' starting searches and price recalculation, switching between the catalogue and orders panels,
' swapping hover icons and exporting articles to Excel. For the update check,
' BuscarActualizacionDisponible gets the server file's modification date from FechaArchivoFTP as a
' dd/MM/yyyy string and compares it with the form's fecha field. For the export, btnExcel_Click
' builds the SQL and a timestamped file name. Exportar_ADO_Excel then fills a new Excel workbook
' from an ADO recordset, and GetData reshapes GetRows output for older Excel versions. Settings
' come from the form's ini_* fields, and band_Carga gates the family filter.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When checked, the whole price breakdown is shown. When unchecked, every field of the
    ''' breakdown is hidden except the suggested-price pair lblPP and txtSugerido, which is shown in
    ''' both states.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        If Me.CheckBox1.Checked Then
            Me.lblPL.Visible = True
            Me.lblD1.Visible = True
            Me.lblD2.Visible = True
            Me.lblD3.Visible = True
            Me.lblIva.Visible = True
            Me.lblPC.Visible = True
            Me.lblB.Visible = True
            Me.lblPP.Visible = True
            Me.txtPreciolista.Visible = True
            Me.txtDescuento1.Visible = True
            Me.txtDescuento2.Visible = True
            Me.txtDescuento3.Visible = True
            Me.txtIva.Visible = True
            Me.txtPreciopublico.Visible = True
            Me.txtBeneficio.Visible = True
            Me.txtSugerido.Visible = True
        Else
            Me.lblPL.Visible = False
            Me.lblD1.Visible = False
            Me.lblD2.Visible = False
            Me.lblD3.Visible = False
            Me.lblIva.Visible = False
            Me.lblPC.Visible = False
            Me.lblB.Visible = False
            Me.lblPP.Visible = True 'Siempre visible
            Me.txtPreciolista.Visible = False
            Me.txtDescuento1.Visible = False
            Me.txtDescuento2.Visible = False
            Me.txtDescuento3.Visible = False
            Me.txtIva.Visible = False
            Me.txtPreciopublico.Visible = False
            Me.txtBeneficio.Visible = False
            Me.txtSugerido.Visible = True 'Siempre visible
        End If
    End Sub

    Private Sub txtCoincidencia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCoincidencia.KeyPress
        ' Only Enter starts the search, because Keys.Return is 13, the carriage-return character.
        ' Any error is shown in a message box and does not propagate, so the user can keep typing.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            Try
                Call consultas_Relacionales()

            Catch ex As Exception
                MessageBox.Show("Error dentro de Busqueda por Coincidencias: " & ex.Message.ToString, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally

            End Try
        End If
    End Sub

    Private Sub ConfPorFamiliaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfPorFamiliaToolStripMenuItem.Click
        ' Pending window messages such as repaints are processed before the modal dialog blocks
        ' this form.
        System.Windows.Forms.Application.DoEvents()
        frmConfFamilia.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows lblAlertaUpdate only when the server file's date is strictly later than fecha. Any
    ''' error hides the label and is rethrown with a wrapped message, so the caller must handle it.
    ''' </summary>
    Private Sub BuscarActualizacionDisponible()
        '//////////////////////////////////////////
        '⌂VERIFICA DESDE EL INICIO, SI HAY UNA ACTUALIZACION DISPONIBLE DE INDEX X LEER DEL SERVIDOR FTP⌂
        Try
            'Pregunto si hay actualizacion disponible en el server
            Dim var_fecha_recibida_ftp As String = FechaArchivoFTP(ini_arch_ftp, "C:\Encendido Mimerel\Encendido Mimerel\Descargas\" & ini_arch_ftp, ini_usu_ftp, ini_pass_ftp, ini_ruta_ftp)
            ' "01/01/1900" is the value FechaArchivoFTP returns when the FTP query fails, so a
            ' failed query never raises the alert. Both sides are compared as dates parsed with
            ' the current culture.
            If var_fecha_recibida_ftp <> CDate("01/01/1900") Then

                ' For example, fecha 01/03/2024 and server date 02/03/2024 shows the alert, while
                ' equal dates hide it because the comparison is strict.
                If CDate(fecha) < CDate(var_fecha_recibida_ftp) Then

                    'hay Update Disponible
                    lblAlertaUpdate.Visible = True

                Else

                    lblAlertaUpdate.Visible = False

                End If

            Else

                lblAlertaUpdate.Visible = False

            End If

        Catch ex As Exception

            ' The label is hidden before rethrowing, so a failed check never leaves a stale alert
            ' on screen.
            lblAlertaUpdate.Visible = False
            Throw New Exception("Error dentro del proceso 'BuscarActualizacionDisponible': " & ex.Message.ToString)

        End Try

    End Sub

    Private Function FechaArchivoFTP(ByVal Filename As String, ByVal NewFileName As String, _
   ByVal UserNameFtp As String, ByVal PassFTP As String, ByVal URI As String) As String
        Dim request As System.Net.FtpWebRequest
        ' The request URL is URI followed by "/" and Filename. The result of WebRequest.Create is
        ' assigned to an FtpWebRequest variable, which only works for an ftp: URI.
        request = System.Net.WebRequest.Create(URI + "/" + Filename)
        request.Credentials = New System.Net.NetworkCredential(UserNameFtp, PassFTP)

        ' This sentinel is returned unchanged whenever the request or response throws, so callers
        ' test for it instead of catching.
        Dim retorno As String = "01/01/1900"
        Try
            ' GetDateTimestamp asks the server only for the file's modification time, without
            ' downloading the file.
            request.Method = System.Net.WebRequestMethods.Ftp.GetDateTimestamp
            Using response = CType(request.GetResponse, System.Net.FtpWebResponse)
                ' Only the day-first date part is kept, so two uploads on the same day compare as
                ' equal in BuscarActualizacionDisponible.
                retorno = response.LastModified.ToString("dd/MM/yyyy")
            End Using
            Return retorno
        Catch e As Exception
            Return retorno
        End Try
    End Function

    Private Sub btnCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCatalogo.Click
        ' The catalogue and orders group boxes are shown one at a time. btnCarrito_Click sets the
        ' opposite pair.
        gbCatalogo.Visible = True
        gbPedidos.Visible = False
    End Sub

    Private Sub btnCarrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarrito.Click
        gbCatalogo.Visible = False
        gbPedidos.Visible = True
    End Sub

    Private Sub btnUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsuario.Click
        ' Show opens the form without blocking, unlike the ShowDialog used for the family
        ' configuration.
        frmDatosUsuario.Show()

    End Sub

    Private Sub btnActualizarP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarP.Click
        Try
            Dim ctrl_calc As DialogResult = MessageBox.Show("¿Está de acuerdo en seguir adelante?, El proceso puede durar unos segundos...", "Se va a recalcular los Precios de Lista vigentes...", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ' The general recalculation runs only after an explicit Yes, because the prompt warns
            ' that it can take several seconds.
            If ctrl_calc = Windows.Forms.DialogResult.Yes Then
                Call Update_Precios_Gral()
            End If

        Catch ex As Exception
            ' The inner exception text is prepended when present, followed by the outer message.
            MessageBox.Show("Error dentro de Calculo Manual de Precios: " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & " - " & ex.Message.ToString, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbFamilias_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbFamilias.SelectedIndexChanged
        Try
            ' The guards skip the search when nothing is selected, when the text is the
            ' DataRowView type name a bound combo shows before its display member applies, and
            ' while band_Carga marks a load in progress. With And, all three conditions are
            ' evaluated every time.
            If Me.cmbFamilias.SelectedIndex > -1 And Me.cmbFamilias.Text <> "System.Data.DataRowView" _
            And band_Carga = False Then

                If Me.cmbFamilias.Text <> "" Then
                    Call consultas_Relacionales()
                End If

            End If
        Catch oExcept As Exception
            MessageBox.Show("Error en 'Filtro por Fábrica': " & oExcept.ToString, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Uses the Access SQL SELECT ... INTO ... IN syntax to write rows directly into an Excel file.
    ''' ConectarDBArti must open cnn first. iif(isnull(...)) turns nulls into 0, and mid truncates
    ''' each text column to 40 characters.
    ''' </summary>
    Private Sub PasarArti_a_XLS()
        Try
            ConectarDBArti()
            Dim comando As System.Data.OleDb.OleDbCommand = cnn.CreateCommand()

            comando.CommandText = "SELECT iif(isnull(a.arterc),0,a.arterc) as arterc, " & _
"mid(iif(isnull(a.ardesc),0,a.ardesc),1,40) as ardesc, " & _
"mid(iif(isnull(a.armode),0,a.armode),1,40) as armode, " & _
"mid(iif(isnull(a.arobse),0,a.arobse),1,40) as arobse, " & _
"iif(isnull(a.arpre0),0,a.arpre0) as arpre0 " & _
"INTO [NombreRangoExcel] IN ''[Excel 12.0 Xml;" & _
"HDR=NO;DATABASE=C:\Encendido Mimerel\Encendido Mimerel\Descargas\ArticulosMimerel.xls] " & _
" from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI) order by a.arterc asc"

            ' ExecuteNonQuery returns the number of rows inserted into the sheet, which is
            ' reported to the user.
            Dim retorno As Integer = comando.ExecuteNonQuery()
            MessageBox.Show(String.Format("Nº de registros exportados: {0}", retorno))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnCatalogo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCatalogo.MouseMove
        ' Each button shows its "2-...-BN" icon while the mouse moves over it and its "1-...-BG"
        ' icon when the mouse leaves. The file is reloaded from disk on every event.
        btnCatalogo.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-PantallaPrinc-BN.ico")
        btnCatalogo.Refresh()
    End Sub

    Private Sub btnCatalogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCatalogo.MouseLeave
        btnCatalogo.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-PantallaPrinc-BG.ico")
        btnCatalogo.Refresh()
    End Sub

    Private Sub btnCarrito_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCarrito.MouseMove
        btnCarrito.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-Carrito-BN.ico")
        btnCarrito.Refresh()
    End Sub

    Private Sub btnCarrito_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCarrito.MouseLeave
        btnCarrito.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-Carrito-BG.ico")
        btnCarrito.Refresh()
    End Sub

    Private Sub btnActualizar_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnActualizar.MouseMove
        btnActualizar.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-Actualizador-BN.ico")
        btnActualizar.Refresh()
    End Sub

    Private Sub btnActualizar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnActualizar.MouseLeave
        btnActualizar.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-Actualizador-BG.ico")
        btnActualizar.Refresh()
    End Sub

    Private Sub btnTXT_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTXT.MouseMove
        btnTXT.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-Descargas-BN.ico")
        btnTXT.Refresh()
    End Sub

    Private Sub btnTXT_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTXT.MouseLeave
        btnTXT.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-Descargas-BG.ico")
        btnTXT.Refresh()
    End Sub

    Private Sub btnUsuario_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUsuario.MouseMove
        btnUsuario.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-DatoCliente-BN.ico")
        btnUsuario.Refresh()
    End Sub

    Private Sub btnUsuario_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUsuario.MouseLeave
        btnUsuario.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-DatoCliente-BG.ico")
        btnUsuario.Refresh()
    End Sub

    Private Sub btnExcel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnExcel.MouseMove
        ' btnExcel shares the Descargas icon pair with btnTXT.
        btnExcel.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\2-Descargas-BN.ico")
        btnExcel.Refresh()
    End Sub

    Private Sub btnExcel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.MouseLeave
        btnExcel.Image = Image.FromFile("C:\Encendido Mimerel\Encendido Mimerel\Iconos\1-Descargas-BG.ico")
        btnExcel.Refresh()
    End Sub

    Private Sub btnExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel.Click
        Dim var_path As String
        Dim var_sql As String
        Dim var_name_xls As String

        'Armando Ruta para traer la BD a Exportar
        var_path = ini_ruta_base
        'Comando SQL para la exportacion
        var_sql = "SELECT  a.arterc as Código, a.ardesc as Descripcion, a.armode as Modelo, " & _
                  "a.arobse as Observacion, a.arpre0 as PreciodeLista " & _
                  "from (articulo AS a INNER JOIN familias AS f ON a.ARflia = f.faCODI) order by a.arterc asc"

        ' The timestamp comes from Date.Now.ToString with slashes changed to dashes and colons
        ' removed. For example, "05/03/2024 14:07:09" gives "Articulos05-03-2024 140709.xls". The
        ' exact text depends on the culture's date format.
        var_name_xls = "C:\Encendido Mimerel\Encendido Mimerel\Descargas\Articulos" & _
            Replace(Replace(Date.Now.ToString, "/", "-"), ":", "") & ".xls"


        ' The file is opened with its associated application only when the export reports success
        ' and the file is really on disk.
        If Exportar_ADO_Excel(var_path, var_sql, var_name_xls) = True Then
            'Abrimos el archivo recien exportado.
            If System.IO.File.Exists(var_name_xls) Then
                Process.Start(var_name_xls)

            End If
        End If

    End Sub

    Private Function Exportar_ADO_Excel(ByVal sPathDB As String, ByVal Sql As String, ByVal sOutputPathXLS As String) As Boolean
        ' Any runtime error jumps to L0, which shows the error, returns False and re-enables the
        ' form. Nothing opened before the error is closed there.
        On Error GoTo L0
        Dim oCnn As ADODB.Connection
        Dim sCnn As String
        Dim oRs As ADODB.Recordset
        Dim oFSO As Object
        Dim oExcel As Object
        Dim oWB As Object
        Dim oWS As Object
        Dim vData As Object
        Dim iTotFlds As Integer
        Dim iRecs As Long
        Dim iFld As Integer
        Dim iRec As Integer
        Dim oRange As Object

        oCnn = New ADODB.Connection
        oRs = New ADODB.Recordset
        ' The form stays disabled for the whole export. Both the success exit and L0 set Enabled
        ' back to True.
        Me.Enabled = False

        ' The ACE OLE DB provider opens the database file given by sPathDB.
        sCnn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sPathDB & ";"
        oCnn.Open(sCnn)
        oRs.Open(Sql, oCnn)

        ' Excel is driven through late-bound COM, and it is made visible and left under user
        ' control while it is being filled.
        oExcel = CreateObject("Excel.Application")
        oWB = oExcel.Workbooks.Add
        oWS = oWB.Worksheets(1)
        oExcel.Visible = True
        oExcel.UserControl = True

        'Put field names
        iTotFlds = oRs.Fields.Count
        ' Field names go into row 1. Recordset fields are zero-based and cells are one-based, so
        ' field iFld-1 goes to column iFld.
        For iFld = 1 To oRs.Fields.Count
            oWS.Cells(1, iFld).Value = oRs.Fields(iFld - 1).Name.ToString
        Next

        ' The major version is the text before the first dot, for example "16.0" gives 16.
        ' Versions above 8 use CopyFromRecordset starting at A2, and older ones take the GetRows
        ' path.
        If Val(Mid(oExcel.Version, 1, InStr(1, oExcel.Version, ".") - 1)) > 8 Then
            oWS.Cells(2, 1).CopyFromRecordset(oRs)
        Else
            'Use GetRows
            vData = oRs.GetRows
            ' GetRows returns a field-by-record array, so the upper bound of dimension 2 plus one
            ' is the number of records.
            iRecs = UBound(vData, 2) + 1
            For iFld = 0 To oRs.Fields.Count - 1
                For iRec = 0 To iRecs - 1
                    ' Before writing, dates are turned into text and array-valued fields into a
                    ' placeholder string.
                    If IsDate(vData(iFld, iRec)) Then
                        vData(iFld, iRec) = Format(vData(iFld, iRec), "")
                    ElseIf IsArray(vData(iFld, iRec)) Then
                        vData(iFld, iRec) = "Array Field"
                    End If
                Next
            Next

            ' The target range is iRecs rows by the field count in columns, starting at A2.
            ' GetData transposes the array to match that shape.
            oWS.Cells(2, 1).Resize(iRecs, oRs.Fields.Count).Value = GetData(vData)
        End If
        oExcel.Selection.CurrentRegion.Columns.AutoFit
        oExcel.Selection.CurrentRegion.Rows.AutoFit

        oRs.Close
        oCnn.Close
        oRs = Nothing
        oCnn = Nothing

        ' The workbook is saved before it is closed and Excel is quit, so the caller can check
        ' that the file exists.
        ' 56 is xlExcel8, the format that the .xls name promises.
        oWB.saveAs(sOutputPathXLS, 56)
        oWB.Close

        oWS = Nothing
        oWB = Nothing
        ' Excel is quit only after the workbook has been saved and closed.
        oExcel.quit
        oExcel = Nothing
        Exportar_ADO_Excel = True
        Me.Enabled = True
        Exit Function
' This is the error target for On Error GoTo; the success path leaves through Exit Function before
' reaching it.
L0:
        MsgBox(Err.Description, vbCritical, "Error")
        Exportar_ADO_Excel = False
        Me.Enabled = True
    End Function

    ''' <summary>
    ''' Transposes a GetRows array from (field, record) to (record, field) and assumes zero lower
    ''' bounds. For example, 3 fields and 2 records give bounds (2,1), and the result has bounds
    ''' (1,2).
    ''' </summary>
    Private Function GetData(vValue As Object) As Object
        Dim iRec As Long, iFld As Long, vData As Object
        Dim iMaxRec As Long = UBound(vValue, 2)
        Dim iMaxFld As Long = UBound(vValue, 1)

        ReDim vData(iMaxRec, iMaxFld)
        For iRec = 0 To iMaxRec
            For iFld = 0 To iMaxFld
                vData(iRec, iFld) = vValue(iFld, iRec)
            Next
        Next
        GetData = vData
    End Function
End Class
