' Lets the operator record a single installation user, checking a client code and CUIT against the
' clientes table over one connection and storing them with an email and benefit value in the
' USUARIO table over another. On load, the form reads USUARIO: if any row exists, it fills the
' fields and marks the next save as an update, otherwise as an insert. Entry proceeds in a fixed
' order. Enter on the code validates it and unlocks the CUIT box, and Enter on the CUIT checks the
' pair and unlocks email, benefit and the save button. A successful save sets a flag that makes
' leaving through Salir run Update_Precios_Gral.
Imports System.Data.OleDb

Public Class frmDatosUsuario

    ''' <summary>
    ''' Set only after an insert or update returns without error, and read in btnSalir_Click's
    ''' Finally block to decide whether Update_Precios_Gral runs.
    ''' </summary>
    Dim BandGrabo As Boolean = False

    Private Sub frmDatosUsuario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' existeUsuario swallows its own errors and returns False, so a read failure leads to
            ' insert mode rather than to the catch below.
            If existeUsuario() = True Then
                ' 1 means the USUARIO row already exists and btnGrabar should update it; 0 means
                ' it should insert one.
                AccionDatosUsu = 1
                CargarDatos()
            Else
                AccionDatosUsu = 0
            End If
            BandGrabo = False
        Catch exx As Exception
            MessageBox.Show("Error al iniciar el 'Formulario de Usuario': " & exx.Message.ToString, "Problema de acceso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtCodCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodCliente.KeyPress
        Try
            ' Enter or Tab triggers validation, and every other key falls through to the filter
            ' below.
            If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
                ' Blank or non-numeric text is ignored without a message, leaving the later fields
                ' in whatever state they had. Only when both checks pass is ValidarCodiCliente
                ' called, which also writes the client's name into lblUsuario.
                If (txtCodCliente.Text.Trim <> String.Empty) And (IsNumeric(txtCodCliente.Text.Trim)) Then
                    ' A code not found in clientes, or a lookup error, paints the box dark red and
                    ' locks every later field, so no CUIT can be entered against an unknown
                    ' client.
                    If ValidarCodiCliente(txtCodCliente.Text) = False Then
                        txtCodCliente.BackColor = Color.DarkRed
                        txtCodCliente.Focus()
                        txtCuitCliente.Enabled = False
                        txtEmail.Enabled = False
                        txtBenef.Enabled = False
                        btnGrabar.Enabled = False
                    Else
                        txtCodCliente.BackColor = Color.White
                        txtCuitCliente.Enabled = True
                        txtCuitCliente.Focus()
                    End If
                End If
            Else
                ' Digits and control characters such as Backspace are accepted, while letters,
                ' spaces and punctuation are dropped. Pasted text does not pass through KeyPress,
                ' which is why the numeric checks above are still needed.
                If Char.IsNumber(e.KeyChar) Then
                    e.Handled = False
                ElseIf Char.IsControl(e.KeyChar) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If
        Catch exx As Exception
            ' Any unexpected error keeps the CUIT box locked without telling the user.
            txtCuitCliente.Enabled = False
        End Try
    End Sub

    Private Sub txtCuitCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuitCliente.KeyPress
        Try
            If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
                ' Both the code and the CUIT must be numeric. The pair is checked together, so a
                ' valid CUIT that belongs to a different client is rejected.
                If (txtCodCliente.Text.Trim <> String.Empty) And _
                    (IsNumeric(txtCodCliente.Text.Trim)) And _
                    (IsNumeric(txtCuitCliente.Text.Trim)) Then
                    If ValidarCuitCliente(txtCodCliente.Text.Trim, txtCuitCliente.Text.Trim) = False Then
                        txtCuitCliente.BackColor = Color.DarkRed
                        txtCuitCliente.Focus()
                        txtEmail.Enabled = False
                        txtBenef.Enabled = False
                        btnGrabar.Enabled = False
                    Else
                        txtCuitCliente.BackColor = Color.White
                        ' The save button is enabled only after a matched pair, for example code
                        ' 150 together with the CUIT stored for client 150.
                        btnGrabar.Enabled = True
                        txtEmail.Enabled = True
                        txtBenef.Enabled = True
                        txtEmail.Focus()
                    End If
                End If
            Else
                If Char.IsNumber(e.KeyChar) Then
                    e.Handled = False
                ElseIf Char.IsControl(e.KeyChar) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If
        Catch exx As Exception
            ' On error, the later fields and the save button are locked again.
            txtEmail.Enabled = False
            txtBenef.Enabled = False
            btnGrabar.Enabled = False
        End Try
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Try
            ' Disabled during the save to block a second click. Every path, including the
            ' validation messages and the catch, enables it again.
            btnGrabar.Enabled = False
            ' Code, CUIT and benefit are required and are checked in that order, with focus sent
            ' to the first empty one. Email may be blank.
            If txtCodCliente.Text.Trim <> String.Empty Then
                If txtCuitCliente.Text.Trim <> String.Empty Then
                    If txtBenef.Text.Trim <> String.Empty Then
                        If AccionDatosUsu = 1 Then
                            ' The four-argument overloads are the ones called here, so no IVA
                            ' value is written from this form.
                            UpdateUsuario(txtCodCliente.Text.Trim, txtCuitCliente.Text.Trim, txtEmail.Text.Trim, txtBenef.Text.Trim)
                            BandGrabo = True
                        Else
                            GrabarUsuario(txtCodCliente.Text.Trim, txtCuitCliente.Text.Trim, txtEmail.Text.Trim, txtBenef.Text.Trim)
                            BandGrabo = True
                            ' The row now exists, so the next save updates it.
                            AccionDatosUsu = 1
                        End If
                        ' Reached only when the insert or update returned without throwing,
                        ' because both rethrow their errors into the catch below.
                        Cargar_Usuario()
                    Else
                        MessageBox.Show("Debe ingresar el Beneficio de Cliente", "falta de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtBenef.Focus()
                    End If
                Else
                    MessageBox.Show("Debe ingresar el Cuit de Cliente", "falta de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtCuitCliente.Focus()
                End If
            Else
                MessageBox.Show("Debe ingresar el Código de Cliente", "falta de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodCliente.Focus()
            End If
            btnGrabar.Enabled = True
        Catch exx As Exception
            btnGrabar.Enabled = True
            MessageBox.Show("Error dentro del 'btnGrabar': " & exx.Message.ToString, "Inconveniente en la Accion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Try
            ' A blank benefit, or one equal to 0, asks for confirmation before closing. Answering
            ' No returns focus to the benefit box.
            If txtBenef.Text.Trim = "" Or txtBenef.Text.Trim = "0" Then
                Dim resp As Boolean = MessageBox.Show("¿Está de acuerdo en seguir adelante?", "Sin Beneficio de Cliente...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                If resp = True Then
                    Me.Close()
                Else
                    txtBenef.Focus()
                End If
            Else
                Me.Close()
            End If
        Catch exx As Exception
            MessageBox.Show("Error al querer Salir " & If(exx.InnerException Is Nothing, "", exx.InnerException.ToString) & " - " & exx.Message.ToString)
        Finally
            ' Finally runs on every exit from this handler, including when the user answers No and
            ' the form stays open. After a save, each click on Salir therefore calls
            ' Update_Precios_Gral.
            If BandGrabo = True Then
                Update_Precios_Gral()
            End If
        End Try
    End Sub

#Region " Operaciones Usuario"

    ''' <summary>
    ''' Inserts one USUARIO row including US_IVA. OleDb binds the ? placeholders by position, so the
    ''' AddWithValue order must match the column list, and the @ names are only labels. On success
    ''' it stores the code in US_CODI and shows ptbImgSi. On failure it shows ptbImgNo and rethrows
    ''' with the method name prefixed.
    ''' </summary>
    Private Sub GrabarUsuario(ByVal codigo As String, ByVal cuit As String, ByVal mail As String, ByVal ben As String, ByVal iva As String)
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "INSERT INTO USUARIO ( US_CODI, US_CUIT, US_MAIL, US_BENEF, US_IVA)" & _
                " values(?,?,?,?,?)"
            iC.Parameters.AddWithValue("@US_CODI", codigo)
            iC.Parameters.AddWithValue("@US_CUIT", cuit)
            iC.Parameters.AddWithValue("@US_MAIL", mail)
            iC.Parameters.AddWithValue("@US_BENEF", ben)
            iC.Parameters.AddWithValue("@US_IVA", iva)
            iC.ExecuteNonQuery()
            US_CODI = codigo
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = True
            ptbImgNo.Visible = False
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = False
            ptbImgNo.Visible = True
            Throw New Exception("," & "Error dentro de 'GrabarUsuario'" & ex.Message.ToString)
        Finally
            iC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when USUARIO has at least one row, whatever that row contains. Any error, such
    ''' as a failed connection or a missing table, is reported as False rather than raised.
    ''' </summary>
    Private Function existeUsuario() As Boolean
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "SELECT US_CODI, US_CUIT, US_MAIL from USUARIO"
            Dim iDr As OleDbDataReader = iC.ExecuteReader
            Dim ban As Boolean
            If iDr.Read Then
                ban = True
            Else
                ban = False
            End If
            iDr.Close()
            cnnU.Close()
            Return ban
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Return False
        Finally
            iC.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Performs the same update as the four-column version below, plus US_IVA. The statement has no
    ''' WHERE clause, so every row in USUARIO receives these values.
    ''' </summary>
    Private Sub UpdateUsuario(ByVal codigo As String, ByVal cuit As String, ByVal mail As String, ByVal ben As String, ByVal iva As String)
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "UPDATE USUARIO SET US_CODI=?,US_CUIT=?,US_MAIL=?,US_BENEF=?,US_IVA=?"
            iC.Parameters.AddWithValue("@US_CODI", codigo)
            iC.Parameters.AddWithValue("@US_CUIT", cuit)
            iC.Parameters.AddWithValue("@US_MAIL", mail)
            iC.Parameters.AddWithValue("@US_BENEF", ben)
            iC.Parameters.AddWithValue("@US_IVA", iva)
            iC.ExecuteNonQuery()
            US_CODI = codigo
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = True
            ptbImgNo.Visible = False
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = False
            ptbImgNo.Visible = True
            Throw New Exception("," & "Error dentro de 'UpdateUsuario'" & ex.Message.ToString)
        Finally
            iC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the four fields from the first USUARIO row and, through ValidarCodiCliente, shows the
    ''' matching client's name. The validation result itself is not used, so the enabled state of
    ''' the boxes is not changed here. Errors are rethrown into frmDatosUsuario_Load's handler,
    ''' which displays them.
    ''' </summary>
    Private Sub CargarDatos()
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "SELECT US_CODI, US_CUIT, US_MAIL, US_BENEF from USUARIO"
            Dim iDr As OleDbDataReader = iC.ExecuteReader
            If iDr.Read Then
                txtCodCliente.Text = iDr.Item("US_CODI").ToString
                txtCuitCliente.Text = iDr.Item("US_CUIT").ToString
                txtEmail.Text = iDr.Item("US_MAIL").ToString
                txtBenef.Text = iDr.Item("US_BENEF").ToString
                ValidarCodiCliente(txtCodCliente.Text)
            End If
            cnnU.Close()
            iDr.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception(", error durante 'CargarDatos': " & ex.Message.ToString)
        Finally
            iC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the client by code in clientes over the cnn connection, not cnnU. The text goes
    ''' through CDec, so it must parse as a number; text that does not parse throws, is caught and
    ''' yields False. On a match, for example code "150", it writes clrazo into lblUsuario and sets
    ''' ExisteCodi_Cliente.
    ''' </summary>
    Private Function ValidarCodiCliente(ByVal codi As String) As Boolean
        Dim iC As New OleDbCommand
        Try
            ConectarDBArti()
            iC.Connection = cnn
            iC.CommandType = CommandType.Text
            iC.CommandText = "select clcodi,clrazo from clientes where clcodi=?"
            iC.Parameters.AddWithValue("@clcodi", CDec(codi))
            Dim iDr As OleDbDataReader = iC.ExecuteReader
            If iDr.Read Then
                lblUsuario.Text = iDr.Item("clrazo").ToString
                ExisteCodi_Cliente = True
            Else
                ' lblUsuario keeps its previous text when no client matches.
                ExisteCodi_Cliente = False
            End If
            iDr.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return ExisteCodi_Cliente
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return False
        Finally
            iC.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only if a clientes row has both this code and this CUIT, each converted with
    ''' CDec, and keeps the same result in ExisteCuit_Cliente. Conversion errors and query errors
    ''' return False.
    ''' </summary>
    Private Function ValidarCuitCliente(ByVal codi As String, ByVal cuit As String) As Boolean
        Dim iC As New OleDbCommand
        Try
            ConectarDBArti()
            iC.Connection = cnn
            iC.CommandType = CommandType.Text
            iC.CommandText = "select clcodi from clientes where clcodi=? and clcuit=?"
            iC.Parameters.AddWithValue("@clcodi", CDec(codi))
            iC.Parameters.AddWithValue("@clcuit", CDec(cuit))
            Dim iDr As OleDbDataReader = iC.ExecuteReader
            If iDr.Read Then
                ExisteCuit_Cliente = True
            Else
                ExisteCuit_Cliente = False
            End If
            iDr.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return ExisteCuit_Cliente
        Catch ex As Exception
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Return False
        Finally
            iC.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Four-column update called by btnGrabar_Click in update mode. Like the five-column version it
    ''' has no WHERE clause, so every USUARIO row is overwritten, while US_IVA keeps its stored
    ''' value.
    ''' </summary>
    Private Sub UpdateUsuario(ByVal codigo As String, ByVal cuit As String, ByVal mail As String, ByVal ben As String)
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "UPDATE USUARIO SET US_CODI=?,US_CUIT=?,US_MAIL=?,US_BENEF=?"
            iC.Parameters.AddWithValue("@US_CODI", codigo)
            iC.Parameters.AddWithValue("@US_CUIT", cuit)
            iC.Parameters.AddWithValue("@US_MAIL", mail)
            iC.Parameters.AddWithValue("@US_BENEF", ben)
            iC.ExecuteNonQuery()
            US_CODI = codigo
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = True
            ptbImgNo.Visible = False
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = False
            ptbImgNo.Visible = True
            Throw New Exception("," & "Error dentro de 'UpdateUsuario'" & ex.Message.ToString)
        Finally
            iC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Four-column insert called by btnGrabar_Click in insert mode. US_IVA is not supplied, so it
    ''' takes whatever value the table gives a new row. Parameters bind by position, as in the other
    ''' commands.
    ''' </summary>
    Private Sub GrabarUsuario(ByVal codigo As String, ByVal cuit As String, ByVal mail As String, ByVal ben As String)
        Dim iC As New OleDbCommand
        Try
            ConectarDBUsuario()
            iC.Connection = cnnU
            iC.CommandType = CommandType.Text
            iC.CommandText = "INSERT INTO USUARIO ( US_CODI, US_CUIT, US_MAIL, US_BENEF)" & _
                " values(?,?,?,?)"
            iC.Parameters.AddWithValue("@US_CODI", codigo)
            iC.Parameters.AddWithValue("@US_CUIT", cuit)
            iC.Parameters.AddWithValue("@US_MAIL", mail)
            iC.Parameters.AddWithValue("@US_BENEF", ben)
            iC.ExecuteNonQuery()
            US_CODI = codigo
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = True
            ptbImgNo.Visible = False
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            ptbImgSi.Visible = False
            ptbImgNo.Visible = True
            Throw New Exception("," & "Error dentro de 'GrabarUsuario'" & ex.Message.ToString)
        Finally
            iC.Dispose()
        End Try
    End Sub
#End Region
End Class
