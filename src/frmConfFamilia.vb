' Keeps a FAMILIAS table on the cnnU connection in step with the code and description pairs read
' from the familias table on cnn, and lets the user edit each family's benefit (FABEN1) and VAT
' (FAIVA) in a grid. On load, Inicializacion inserts codes not yet in FAMILIAS with zero benefit
' and VAT and renames codes already there, then CargarGrilla binds FAMILIAS to DataGridView1.
' Saving either writes each grid row back by description, or, when CheckBox1 is checked, writes
' the txtbgral/txtiva values to every row through CargaGral. Restoring deletes FAMILIAS and runs
' the same initialization, so every family goes back to zero benefit and VAT. Most helpers
' connect, run one command, close the connection on both paths and rethrow a message prefixed with
' their name, which the handlers then show.
Imports System.Data.OleDb

Public Class frmConfFamilia
    ''' <summary>
    ''' Inicializacion runs first so the grid shows families that have just been synchronized; an
    ''' error from either call arrives here already prefixed with the helper's name.
    ''' </summary>
    Private Sub frmConfFAMILIAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Inicializacion()

            CargarGrilla()

        Catch ex As Exception
            MessageBox.Show("Error al iniciar el 'Formulario de Familias': " & ex.Message.ToString, _
            "Problema de acceso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: FAMILIAS is emptied, rebuilt from the source with zero values and then
    ''' reloaded into the grid. The button is disabled while this runs because the helpers call
    ''' DoEvents, and it is re-enabled on both the success and the error path.
    ''' </summary>
    Private Sub btnRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click
        Try
            btnRestaurar.Enabled = False

            BorrarFamilias()
            Inicializacion()
            CargarGrilla()

            btnRestaurar.Enabled = True
        Catch ex As Exception
            btnRestaurar.Enabled = True

            MessageBox.Show("Error dentro de 'btnRestaurar_Click': " & ex.Message.ToString, _
            "Inconveniente durante accion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Application.DoEvents()
        Me.Close()
    End Sub
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Try
            btnGrabar.Enabled = False
            Dim Query As String
            Dim Familia As String
            Dim Beneficio As String
            Dim IVA As String
            ' Unchecked saves each grid row's own values, and checked applies the two text boxes
            ' to all families; the grid is reloaded afterwards in both cases.
            If CheckBox1.Checked = False Then

                ' The loop stops before the last row, which the code treats as the grid's empty
                ' new-row entry, so a count of 1 means there are no data rows. With 4 rows, rows 0
                ' to 2 are saved.
                If DataGridView1.RowCount > 1 Then
                    Dim x As Integer = 0
                    While x < DataGridView1.Rows.Count - 1
                        Application.DoEvents()
                        ' Cells 0 to 2 follow the column order of the SELECT in CargarGrilla.
                        Familia = DataGridView1.Rows(x).Cells(0).Value.ToString
                        Beneficio = DataGridView1.Rows(x).Cells(1).Value.ToString
                        IVA = DataGridView1.Rows(x).Cells(2).Value.ToString

                        ' Quotes are doubled so a value with an apostrophe stays inside its
                        ' literal. The row is matched by description, not code, so every FAMILIAS
                        ' row with that description receives these values.
                        Query = "UPDATE FAMILIAS SET FABEN1='" & Beneficio.Replace("'", "''") & "',FAIVA='" & IVA.Replace("'", "''") & "' WHERE FADESC='" & Familia.Replace("'", "''") & "'"
                        ' Each row uses its own command and connection. If one fails, the loop
                        ' stops, the rows before it stay saved, and the Catch below re-enables the
                        ' button.
                        UpdateFamilias(Query)
                        x += 1
                    End While

                Else
                    MessageBox.Show("No hay registros en la grilla", "Sin Datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                CargaGral()

            End If
            CargarGrilla()
            btnGrabar.Enabled = True
        Catch ex As Exception
            btnGrabar.Enabled = True

            MessageBox.Show("Error dentro de 'btnGrabar_Click': " & ex.Message.ToString, _
            "Inconveniente durante accion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the state after the click has toggled it, enabling the bulk inputs only while a save
    ''' would take the CargaGral branch.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Try
            If CheckBox1.Checked = False Then
                lblbgral.Enabled = False
                lbliva.Enabled = False
                txtbgral.Enabled = False
                txtiva.Enabled = False
            Else
                lblbgral.Enabled = True
                lbliva.Enabled = True
                txtbgral.Enabled = True
                txtiva.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Inconveniente dentro de 'CheckBox1_Click': " & ex.Message.ToString, _
            "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every distinct code and description from familias on cnn into FAMILIAS on cnnU.
    ''' Existing codes only get their description rewritten, so their saved benefit and VAT are
    ''' kept.
    ''' </summary>
    Private Sub Inicializacion()
        Using _cmd As New OleDbCommand
            Try
                Dim _drArch As OleDbDataReader
                ConectarDBArti()

                _cmd.Connection = cnn
                _cmd.CommandType = CommandType.Text
                _cmd.CommandText = "SELECT DISTINCT facodi, fadesc from familias order by fadesc"

                _drArch = _cmd.ExecuteReader
                Application.DoEvents()
                While _drArch.Read
                    ' Each check and write opens and closes cnnU on its own while this reader on
                    ' cnn stays open, so the two connections are used side by side.
                    If IDFamiliaExiste(_drArch("FACODI").ToString) = False Then
                        InsertarFamilia(_drArch("FACODI").ToString, _drArch("FADESC").ToString)
                    Else
                        UpdateFamilia(_drArch("FACODI").ToString, _drArch("FADESC").ToString)
                    End If
                End While
                _drArch.Close()

                If cnn.State = ConnectionState.Open Then cnn.Close()

            Catch ex As Exception
                If cnn.State = ConnectionState.Open Then cnn.Close()

                ' Wrapping the error loses the original exception type, and callers only see the
                ' combined message text.
                Throw New Exception(", dentro de la funcion 'Inicializacion': " & ex.Message.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when at least one row has this description. Any error also returns False
    ''' instead of throwing, so False can mean either "not found" or "query failed".
    ''' </summary>
    Private Function FamiliaExiste(ByVal Familia As String) As Boolean
        Using _cmd As New OleDbCommand
            Dim _drArch As OleDbDataReader
            Dim _Retorno As Boolean = False

            Try
                ConectarDBUsuario()

                _cmd.Connection = cnnU
                _cmd.CommandType = CommandType.Text
                _cmd.CommandText = "select FADESC from FAMILIAS where FADESC=?"
                _cmd.Parameters.AddWithValue("?", Familia)

                _drArch = _cmd.ExecuteReader

                If _drArch.Read Then _Retorno = True

                _drArch.Close()

                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                Return _Retorno
            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                Return _Retorno
            End Try
        End Using
    End Function

    ''' <summary>
    ''' OleDb parameters are positional, so the two AddWithValue calls must follow the order of the
    ''' ? marks. New families start with benefit and VAT set to 0.
    ''' </summary>
    Private Sub InsertarFamilia(ByVal CodFamilia As String, ByVal Familia As String)
        Dim _cmd As New OleDbCommand
        Try
            ConectarDBUsuario()

            _cmd.Connection = cnnU
            _cmd.CommandType = CommandType.Text
            _cmd.CommandText = "insert into FAMILIAS (FACODI,FADESC,FABEN1,FAIVA) values (?,?,0,0)"
            _cmd.Parameters.AddWithValue("?", CodFamilia)
            _cmd.Parameters.AddWithValue("?", Familia)

            Application.DoEvents()
            _cmd.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception(", dentro de la accion 'InsertarFamilia': " & ex.Message.ToString)
        End Try
    End Sub

    Private Sub CargarGrilla()
        Dim da As New OleDbDataAdapter

        Try
            ConectarDBUsuario()

            da = New OleDbDataAdapter("SELECT DISTINCT FADESC as Familia, FABEN1 as Beneficio, FAIVA AS Iva from FAMILIAS", cnnU)
            Dim ds As New DataSet
            da.Fill(ds)

            ' Mono fails to bind a new table while the columns size to their displayed cells.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.Refresh()
            ' Column sizing is turned back on only after the new table is bound.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            ' The description is locked because btnGrabar uses it to find the row to update.
            DataGridView1.Columns.Item("Familia").ReadOnly = True

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception(", dentro de la accion 'CargarGrilla': " & ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This is the parameterized form for setting only the benefit of one description. The ptbImgSi
    ''' and ptbImgNo images show whether the last write succeeded.
    ''' </summary>
    Private Sub UpdateFamilias(ByVal familia As String, ByVal ben1 As String)
        Using cmd As New OleDbCommand
            Try
                ConectarDBUsuario()

                cmd.Connection = cnnU
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "UPDATE FAMILIAS SET FABEN1=? WHERE FADESC=?"
                cmd.Parameters.AddWithValue("?", ben1)
                cmd.Parameters.AddWithValue("?", familia)
                cmd.ExecuteNonQuery()

                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                ptbImgSi.Visible = True
                ptbImgNo.Visible = False
            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                ptbImgSi.Visible = False
                ptbImgNo.Visible = True
                Throw New Exception(",Error dentro de 'UpdateFamilias'" & ex.Message.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Runs the SQL text exactly as given, so any quoting depends on the caller; success or failure
    ''' is shown with the same two images as the other overload.
    ''' </summary>
    Private Sub UpdateFamilias(ByVal stringQuery As String)
        Using cmd As New OleDbCommand
            Try
                ConectarDBUsuario()

                cmd.Connection = cnnU
                cmd.CommandType = CommandType.Text
                cmd.CommandText = stringQuery
                Application.DoEvents()
                cmd.ExecuteNonQuery()

                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                ptbImgSi.Visible = True
                ptbImgNo.Visible = False
            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                ptbImgSi.Visible = False
                ptbImgNo.Visible = True
                Throw New Exception(",Error dentro de 'UpdateFamilias'" & ex.Message.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Applies the text box values to every family with UPDATE statements that have no WHERE
    ''' clause.
    ''' </summary>
    Private Sub CargaGral()
        Try
            Dim query As String

            If DataGridView1.RowCount > 1 Then
                ' When both boxes are filled, both values must be numeric; otherwise a message is
                ' shown and nothing is written. For example, "30" and "x" reach the iva message
                ' below.
                If txtbgral.Text.Trim <> "" And txtiva.Text.Trim <> "" Then
                    If IsNumeric(txtbgral.Text) = True And IsNumeric(txtiva.Text) = True Then
                        query = "UPDATE FAMILIAS SET FABEN1='" & txtbgral.Text & "',FAIVA='" & txtiva.Text & "'"
                        UpdateFamilias(query)
                    ElseIf IsNumeric(txtbgral.Text) = True Then
                        MessageBox.Show("El iva debe ser numerico", _
           "Valor incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Information, _
           MessageBoxDefaultButton.Button3, MessageBoxOptions.ServiceNotification)
                    Else
                        MessageBox.Show("El beneficio debe ser numerico", _
          "Valor incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Information, _
          MessageBoxDefaultButton.Button3, MessageBoxOptions.ServiceNotification)
                    End If
                Else
                    ' In this branch at least one box is empty, so at most one of the next two
                    ' blocks runs. For example, "30" with an empty VAT sets only FABEN1 to '30' on
                    ' all rows and leaves FAIVA unchanged. If both boxes are empty, nothing is
                    ' written and no message is shown.
                    If txtbgral.Text.Trim <> "" Then
                        If IsNumeric(txtbgral.Text) = True Then
                            query = "UPDATE FAMILIAS SET FABEN1='" & txtbgral.Text & "'"
                            UpdateFamilias(query)
                        Else
                            MessageBox.Show("El beneficio debe ser numerico", _
                            "Valor incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button3, MessageBoxOptions.ServiceNotification)
                        End If
                    End If
                    If txtiva.Text.Trim <> "" Then
                        If IsNumeric(txtiva.Text) = True Then
                            query = "UPDATE FAMILIAS SET FAIVA='" & txtiva.Text & "'"
                            UpdateFamilias(query)
                        Else
                            MessageBox.Show("El iva debe ser numerico", _
                            "Valor incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button3, MessageBoxOptions.ServiceNotification)
                        End If
                    End If
                End If
            Else
                MessageBox.Show("No hay registros para actualizar", _
           "Sin Familias", MessageBoxButtons.OK, MessageBoxIcon.Information, _
           MessageBoxDefaultButton.Button3, MessageBoxOptions.ServiceNotification)
            End If
        Catch ex As Exception
            Throw New Exception(", error dentro de 'CargaGral': " & ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every family together with its saved benefit and VAT; restore follows this with
    ''' Inicializacion to rebuild the rows.
    ''' </summary>
    Private Sub BorrarFamilias()
        Dim cmd As New OleDbCommand
        Try
            ConectarDBUsuario()

            cmd.Connection = cnnU
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "delete from FAMILIAS"
            cmd.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()
            Throw New Exception(", dentro de la accion 'BorrarFamilias': " & ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The code is inserted into the SQL without quotes, as a numeric literal. An error returns
    ''' False, which sends Inicializacion to the insert path for that code.
    ''' </summary>
    Private Function IDFamiliaExiste(ByVal idF As String) As Boolean
        Using _cmd As New OleDbCommand
            Dim _drArch As OleDbDataReader
            Dim _Retorno As Boolean = False

            Try
                ConectarDBUsuario()

                _cmd.Connection = cnnU
                _cmd.CommandType = CommandType.Text
                _cmd.CommandText = "select FACODI from FAMILIAS where FACODI=" & idF
                Application.DoEvents()
                _drArch = _cmd.ExecuteReader

                If _drArch.Read Then _Retorno = True

                _drArch.Close()

                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                Return _Retorno
            Catch ex As Exception
                If cnnU.State = ConnectionState.Open Then cnnU.Close()
                Return _Retorno
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Rewrites only the description of the row with this code, leaving FABEN1 and FAIVA unchanged.
    ''' </summary>
    Private Sub UpdateFamilia(ByVal CodFamilia As String, ByVal Familia As String)
        Dim _cmd As New OleDbCommand
        Try
            ConectarDBUsuario()

            _cmd.Connection = cnnU
            _cmd.CommandType = CommandType.Text
            _cmd.CommandText = "update FAMILIAS set FADESC=? where FACODI=" & CodFamilia
            _cmd.Parameters.AddWithValue("?", Familia)
            Application.DoEvents()
            _cmd.ExecuteNonQuery()

            If cnnU.State = ConnectionState.Open Then cnnU.Close()
        Catch ex As Exception
            If cnnU.State = ConnectionState.Open Then cnnU.Close()

            Throw New Exception(", dentro de la accion 'UpdateFamilia': " & ex.Message.ToString)
        End Try
    End Sub

End Class
