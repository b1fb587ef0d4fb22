' Keeps a contact directory in MySQL in which each person belongs to a client account. On load the
' distinct account names fill cboCliente. Choosing a client loads that client's names into
' cboNombre, and choosing a name fills the id, phone and email boxes from the matching row. The
' Nuevo, Modificar and Cancelar buttons switch modes by toggling which buttons and text boxes are
' enabled; Guardar inserts a new row, and Actualizar rewrites the row whose ID is in txtId. Each
' database step opens its own connection from strconexion and closes it in Finally.
Imports MySql.Data.MySqlClient
Imports Facturacion.modFacturacion
Imports Facturacion.modAddenda

Public Class frmDirectorio

    Private Sub frmDirectorio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar_cuentas()

    End Sub

    ''' <summary>
    ''' Binds cboCliente to the sorted distinct NOMBRE values of CUENTAS. Rebinding the DataSource
    ''' can change the selection and raise cboCliente_SelectedIndexChanged, which reloads the name
    ''' list and clears the fields. Load, Cancelar and a successful save all rely on this reset.
    ''' </summary>
    Private Sub cargar_cuentas()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql = ("SELECT DISTINCT NOMBRE FROM CUENTAS ORDER BY NOMBRE asc")
            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.Fill(ds)
            cboCliente.DataSource = ds.Tables(0)
            ' A column's caption defaults to its column name, so the combo displays NOMBRE.
            cboCliente.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so the combo keeps whatever it
            ' held before.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Also runs when cargar_cuentas rebinds the client list, not only when the user picks a
    ''' client.
    ''' </summary>
    Private Sub cboCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCliente.SelectedIndexChanged
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' The shown account NOMBRE is matched against DIRECTORIO.CLIENTE, so the two tables are
        ' linked by name text rather than by a key.
        Dim valor = cboCliente.Text.ToString
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql = String.Format("SELECT NOMBRE FROM DIRECTORIO WHERE CLIENTE = @cliente")
            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cliente", valor)
            da.Fill(ds)
            cboNombre.DataSource = ds.Tables(0)
            cboNombre.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()

        End Try
        ' Both commit buttons are disabled so a change of client cannot commit a half-finished
        ' entry; the other buttons keep their state.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False

        ' Binding cboNombre above can fire its own SelectedIndexChanged and fill the fields, so
        ' they are cleared afterwards and the form starts blank for the chosen client. The selection
        ' goes too: on Mono, picking the item still selected leaves the text blank.
        cboNombre.SelectedIndex = -1
        txtId.Text = String.Empty
        txtTelefono.Text = String.Empty
        txtCorreo.Text = String.Empty


    End Sub

    ''' <summary>
    ''' Fills the detail boxes for the chosen name, limited to the selected client because the same
    ''' name may appear under different clients.
    ''' </summary>
    Private Sub cboNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedIndexChanged
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim valor = cboNombre.Text.ToString
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql = String.Format("SELECT * FROM DIRECTORIO WHERE NOMBRE = @nombre AND CLIENTE = @cliente")
            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@nombre", valor)
            da.SelectCommand.Parameters.AddWithValue("@cliente", cboCliente.Text.ToString)
            ' The table is named here so the lines below can fetch it by that name.
            da.Fill(ds, "DIRECTORIO")
            ' The lookup is by name within the selected client; when several rows share a name,
            ' only the first one is shown.
            If ds.Tables("DIRECTORIO").DefaultView.Count > 0 Then
                ' The ID stored here is the key btnActualizar_Click uses in its WHERE clause. If
                ' no row matches, the three boxes keep their previous text.
                txtId.Text = ds.Tables("DIRECTORIO").Rows(0)("ID").ToString.Trim
                txtTelefono.Text = ds.Tables("DIRECTORIO").Rows(0)("TELEFONO").ToString.Trim
                txtCorreo.Text = ds.Tables("DIRECTORIO").Rows(0)("CORREO").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
        ' Selecting another person drops back to a state where neither Guardar nor Actualizar can
        ' commit.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
    End Sub

    'DAMOS COLOR
    Private Sub txtApellidos_TextChanged(sender As Object, e As EventArgs)
        ' Shared colouring rule: an empty box turns gold, and any text turns it green-yellow.
        ' Because the control comes from sender, the same body serves every box.
        ctrl = DirectCast(sender, Control)
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub
    Private Sub txtTelefono_TextChanged(sender As Object, e As EventArgs) Handles txtTelefono.TextChanged
        ctrl = DirectCast(sender, Control)
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub
    Private Sub txtCorreo_TextChanged(sender As Object, e As EventArgs) Handles txtCorreo.TextChanged
        ctrl = DirectCast(sender, Control)
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub
    ''' <summary>
    ''' TextChanged also fires when data binding or code sets the text, so loaded values turn
    ''' green-yellow without typing.
    ''' </summary>
    Private Sub cboCliente_TextChanged(sender As Object, e As EventArgs) Handles cboCliente.TextChanged
        ctrl = DirectCast(sender, Control)
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub
    Private Sub cboNombre_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged
        ctrl = DirectCast(sender, Control)
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Enters new-entry mode. The name is typed straight into cboNombre, and txtId is emptied
    ''' because the new row has no ID until the database assigns one.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        btnGuardar.Enabled = True

        cboNombre.Text = String.Empty
        txtTelefono.Text = String.Empty
        txtCorreo.Text = String.Empty
        txtId.Text = String.Empty

        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        txtTelefono.Enabled = True
        txtCorreo.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to browse mode. Reloading the accounts resets the client selection and, through its
    ''' handler, the name list and the fields.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        cargar_cuentas()
        txtTelefono.Enabled = False
        txtCorreo.Enabled = False

    End Sub

    ''' <summary>
    ''' Guardar ends up disabled, so while editing only Actualizar can commit.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnActualizar.Enabled = True
        btnGuardar.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = True
        btnModificar.Enabled = False
        txtTelefono.Enabled = True
        txtCorreo.Enabled = True
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardarPersona()
    End Sub

    ''' <summary>
    ''' Guards against duplicates only by email, across all clients. The same name with a different
    ''' email, even under the same client, is accepted. The duplicate check runs first, then the
    ''' confirmation, then the required-field test.
    ''' </summary>
    Private Sub GuardarPersona()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = strconexion
            cmd.CommandText = "SELECT * FROM DIRECTORIO WHERE CORREO = @correo;"
            cmd.Parameters.AddWithValue("@correo", txtCorreo.Text)
            cnn.Open()
            cmd.Connection = cnn
            da.SelectCommand = cmd
            ' The table is named "0" but is read by index, so the name has no effect on the count.
            da.Fill(ds, "0")
            Dim total = ds.Tables(0).Rows.Count
            If total = 0 Then
                Dim res = MessageBox.Show("Guardar Persona en Directorio", "Guardar", MessageBoxButtons.YesNo)
                If res = DialogResult.Yes Then
                    ' Fields only have to be non-empty, so a value of spaces passes.
                    If cboNombre.Text <> String.Empty And txtTelefono.Text <> String.Empty And txtCorreo.Text <> String.Empty And cboCliente.Text <> String.Empty Then
                        cmd.Connection = cnn
                        ' The command is reused from the email check. Clearing it removes the old
                        ' @correo parameter, so the insert carries only its own four values.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "INSERT INTO DIRECTORIO (NOMBRE,TELEFONO,CORREO,CLIENTE)VALUES(@nombre,@telefono,@correo,@cliente)"
                        cmd.Parameters.AddWithValue("@nombre", cboNombre.Text)
                        cmd.Parameters.AddWithValue("@telefono", txtTelefono.Text)
                        cmd.Parameters.AddWithValue("@correo", txtCorreo.Text)
                        cmd.Parameters.AddWithValue("@cliente", cboCliente.Text)
                        cmd.ExecuteNonQuery()
                        ' Reloading the accounts can reselect a client, which clears the entry
                        ' fields through that client's handler.
                        cargar_cuentas()

                        btnGuardar.Enabled = False
                        btnCancelar.Enabled = False
                        btnNuevo.Enabled = True
                    Else
                        MsgBox("Llena todos los Campos Obligatorios", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Alerta")
                        Exit Sub
                    End If
                Else
                    ' Answering No leaves the form in new-entry mode with its buttons unchanged.
                    Exit Sub
                End If
                ' Reached only after a successful insert, because both failure branches leave the
                ' method first.
                MsgBox("Guardada", MsgBoxStyle.Information + vbOKOnly, "Cuenta")
                txtTelefono.Enabled = False
                txtCorreo.Enabled = False
            Else
                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Nueva Persona")
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites all four columns of the row keyed by txtId, including CLIENTE from the combo text,
    ''' so an edit can also move a contact to another client. Every Exit Sub inside the Try still
    ''' runs Finally, which closes the connection.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Try
            ' The required-field test runs before a connection is opened, so blank input never
            ' reaches the database.
            If cboNombre.Text <> String.Empty And txtTelefono.Text <> String.Empty And txtCorreo.Text <> String.Empty And cboCliente.Text <> String.Empty Then
                cnn.ConnectionString = strconexion
                Dim consulta = ("UPDATE DIRECTORIO SET NOMBRE =(@nombre), TELEFONO =(@telefono), CORREO =(@correo), CLIENTE =(@cliente) WHERE ID = (@id) ")
                cnn.Open()
                cmd = New MySqlCommand(consulta, cnn)
                cmd.Parameters.AddWithValue("@nombre", cboNombre.Text)
                cmd.Parameters.AddWithValue("@telefono", txtTelefono.Text)
                cmd.Parameters.AddWithValue("@correo", txtCorreo.Text)
                cmd.Parameters.AddWithValue("@cliente", cboCliente.Text)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                Dim FilasAfectadas As Integer
                FilasAfectadas = cmd.ExecuteNonQuery
                ' An id that matches no row, such as after Nuevo cleared txtId, gives zero
                ' affected rows and this alert, and the form stays in edit mode.
                If FilasAfectadas = 0 Then
                    MsgBox("No se encontró el registro a modificar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Alerta")
                    Exit Sub
                End If

                MsgBox("Registro Modificado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Aviso")
                btnActualizar.Enabled = False
                btnGuardar.Enabled = False
                btnModificar.Enabled = True
                btnCancelar.Enabled = False
                txtTelefono.Enabled = False
                txtCorreo.Enabled = False
            Else
                MsgBox("Llena todos los Campos Obligatorios", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Alerta")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    Private Sub txtTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono.KeyPress
        ' InStr returns the 1-based position of the key in the allowed set (digits, hyphen and
        ' backspace, Chr(8)), or 0 when it is absent. Replacing the key with Chr(0) discards it.
        ' For example "7" is found at position 8 and kept, while "a" gives 0 and is dropped.
        If InStr(1, "0123456789-" & Chr(8), e.KeyChar) = 0 Then e.KeyChar = Chr(0)
    End Sub

End Class
