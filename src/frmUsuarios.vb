Imports MySql.Data.MySqlClient
''' <summary>
''' Keeps the USUARIOS table of a MySQL database in step with the form: it lists user names, shows
''' the chosen user's terminal, emisor and sucursal, and inserts a user, deletes one or replaces its
''' password. Each database method builds its own connection from strconexion and closes it in
''' Finally, so no connection is shared between calls. The only state shared between methods is the
''' text and selection of the controls. Picking a terminal reloads the emisores list, and picking an
''' emisor reloads the sucursales list filtered by it. The terminal values GENERAL and CENTRAL
''' decide which of those two boxes can be edited. Nuevo and Cancelar switch which action buttons
''' are enabled.
''' </summary>
Public Class frmUsuarios

    ''' <summary>
    ''' Users are loaded before emisores, so the user list is filled even if the emisor query then
    ''' fails.
    ''' </summary>
    Private Sub frmUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar()
        cargar_emisores()
    End Sub

    ''' <summary>
    ''' Fills cboUsuario from a one-column table; on error a message is shown and the box keeps
    ''' whatever it held before.
    ''' </summary>
    Public Sub cargar()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql As String
            sql = "SELECT DISTINCT Usuarios FROM USUARIOS ORDER BY ID asc"

            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.Fill(ds)
            ' A filled column's Caption defaults to its column name, so the box displays the
            ' Usuarios values.
            cboUsuario.DisplayMember = (ds.Tables(0).Columns(0).Caption.ToString)
            cboUsuario.DataSource = (ds.Tables(0))

        Catch ex As Exception
            MsgBox("Error: " & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the duplicate lookup before validating the input, so a connection is opened even when
    ''' fields are empty.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = modFacturacion.strconexion
            cmd.CommandText = "SELECT * FROM USUARIOS WHERE Usuarios=@usuario;"
            cmd.Parameters.AddWithValue("@usuario", cboUsuario.Text)
            cnn.Open()
            cmd.Connection = cnn
            da.SelectCommand = cmd
            da.Fill(ds, "0")
            Dim filas As Integer = ds.Tables(0).Rows.Count

            If cboUsuario.Text = "" Or txtContraseña.Text = "" Then
                MsgBox("Llena todos los datos", vbInformation, "Error")
            ElseIf txtContraseña.Text <> txtConfirmar.Text Then
                MsgBox("Contraseñas Incorrectas", vbInformation, "Error")
            Else

                ' Any row with exactly this name blocks the insert.
                If filas > 0 Then
                    MsgBox("El Usuario ya Existe", vbInformation, "Aviso")
                Else
                    Dim _resp = MessageBox.Show("Guardar Usuario", "Guardar", MessageBoxButtons.YesNo)
                    If _resp = Windows.Forms.DialogResult.Yes Then
                        ' Reuses cmd with its @usuario parameter from the lookup, so only the four
                        ' remaining parameters are added.
                        cmd.CommandText = "INSERT INTO USUARIOS (Usuarios,Contraseña,TERMINAL,EMISOR,SUCURSAL)VALUES(@usuario,@contrasena,@terminal,@emisor,@sucursal)"
                        ' The stored value is built from both the user name and the password;
                        ' btnCambiarContraseña uses the same call, so both paths store values
                        ' computed the same way.
                        cmd.Parameters.AddWithValue("@contrasena", hashContraseña(cboUsuario.Text, txtContraseña.Text))
                        cmd.Parameters.AddWithValue("@terminal", cboTerminal.Text)
                        cmd.Parameters.AddWithValue("@emisor", cboEmisor.Text)
                        cmd.Parameters.AddWithValue("@sucursal", cboSucursal.Text)
                        cmd.ExecuteNonQuery()
                        MsgBox("Usuario Guardado", vbInformation, "Aviso")
                    End If
                End If
                ' Reached after a save, a declined save or a duplicate name; only a validation
                ' failure skips this reset and leaves the buttons unchanged.
                cargar()
                txtContraseña.Text = String.Empty
                cboUsuario.Text = String.Empty
                txtConfirmar.Text = String.Empty
                ' Returns to browse mode with the same button states btnCancelar sets.
                btnGuardar.Enabled = False
                btnEliminar.Enabled = True
                btnCambiarContraseña.Enabled = True
                btnCancelar.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Error de Conexion Con Servidor:" & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Dim resultado As Integer

        'Elimina un registro de la base de datos
        Try

            ' The ElseIf is the exact complement of this test, so any terminal other than GENERAL
            ' goes on to the confirmation.
            If cboTerminal.Text = "GENERAL" Then
                MsgBox("No se Puede eliminar el Usuario Master:", vbCritical, "Error")

            ElseIf cboTerminal.Text <> "GENERAL" Then
                cnn.ConnectionString = strconexion
                Dim resp = MessageBox.Show("Eliminar Usuario", "Eliminar", MessageBoxButtons.YesNo)
                If resp = Windows.Forms.DialogResult.Yes Then
                    ' The SQL repeats the GENERAL check. COALESCE turns a NULL TERMINAL into '',
                    ' so rows with no terminal can still be deleted while GENERAL rows never are,
                    ' whatever the box shows.
                    Dim sql As String = "DELETE FROM USUARIOS WHERE Usuarios =  (@usuario) AND COALESCE(TERMINAL,'') <> 'GENERAL' "
                    cnn.Open()
                    cmd = New MySqlCommand(sql, cnn)
                    cmd.Parameters.AddWithValue("@usuario", cboUsuario.Text)
                    ' Holds the affected row count, which is 0 when the name is unknown or the row
                    ' is GENERAL; it is not shown to the user.
                    resultado = cmd.ExecuteNonQuery()
                    ' Reloads the list on the still-open connection, so the deleted name
                    ' disappears from the box.
                    sql = "SELECT Usuarios FROM USUARIOS"
                    da.SelectCommand = New MySqlCommand(sql, cnn)
                    da.Fill(ds)
                    cboUsuario.DataSource = (ds.Tables(0))
                    cboUsuario.DisplayMember = (ds.Tables(0).Columns(0).Caption.ToString)
                    txtContraseña.Text = String.Empty
                    cboUsuario.Text = String.Empty
                    txtConfirmar.Text = String.Empty
                End If
            End If

        Catch ex As Exception
            MsgBox("Error:" & ex.Message, vbCritical, "Error")
            ' Leaving from Catch still runs Finally, so the connection is closed.
            Exit Sub
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    Private Sub btnCambiarContraseña_Click(sender As Object, e As EventArgs) Handles btnCambiarContraseña.Click
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Dim sql As String
        Try
            If cboUsuario.Text = "" Or txtContraseña.Text = "" Then
                MsgBox("Llena todos los datos", vbInformation, "Error")
            ElseIf txtContraseña.Text <> txtConfirmar.Text Then
                MsgBox("Contraseñas Incorrectas", vbInformation, "Error")
            Else
                Dim _resp As MsgBoxResult
                ' The question is asked before any connection is opened, so answering No touches
                ' no database.
                _resp = MsgBox("Deseas Modificarlo?", vbYesNo, "Aviso")

                If _resp = vbYes Then
                    ' Updates every row with this name; btnGuardar's duplicate check keeps that to
                    ' one row for users added through this form.
                    sql = "UPDATE USUARIOS SET Contraseña = (@contrasena)  WHERE Usuarios =  (@usuario)"
                    cnn.ConnectionString = strconexion
                    cnn.Open()
                    cmd = New MySqlCommand(sql, cnn)
                    cmd.Parameters.AddWithValue("@contrasena", hashContraseña(cboUsuario.Text, txtContraseña.Text))
                    cmd.Parameters.AddWithValue("@usuario", cboUsuario.Text)
                    cmd.ExecuteNonQuery()
                    MsgBox("Usuario Modificado", vbInformation, "Aviso")
                End If
                txtContraseña.Text = String.Empty
                cboUsuario.Text = String.Empty
                txtConfirmar.Text = String.Empty
                ' Both buttons stay disabled after an attempt, even a declined one, until
                ' btnCancelar re-enables them.
                btnEliminar.Enabled = False
                btnCambiarContraseña.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("Error de Conexion Con Servidor:" & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
        'Cambiar la contraseña del usuario en la base de datos
    End Sub

    ''' <summary>
    ''' Enters new-user mode by clearing user, emisor and sucursal; the terminal and the password
    ''' boxes keep their text.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        btnGuardar.Enabled = True
        btnEliminar.Enabled = False
        btnCambiarContraseña.Enabled = False
        btnCancelar.Enabled = True
        cboUsuario.Text = ""
        cboEmisor.Text = ""
        cboSucursal.Text = ""
    End Sub

    Private Sub cboUsuario_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUsuario.SelectedIndexChanged
        cargarUsuario()
    End Sub

    ''' <summary>
    ''' Looks up the name currently in cboUsuario; when no row matches, the terminal, emisor and
    ''' sucursal boxes keep their old values.
    ''' </summary>
    Private Sub cargarUsuario()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim No_Usuario As String = cboUsuario.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()

            Dim sql As String
            sql = "SELECT * FROM USUARIOS WHERE Usuarios = @usuario"
            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@usuario", No_Usuario)
            da.Fill(ds, "USUARIOS")
            If ds.Tables("USUARIOS").DefaultView.Count > 0 Then
                ' A NULL column gives DBNull, whose ToString is an empty string, so missing values
                ' appear as blank boxes rather than errors.
                cboUsuario.Text = ds.Tables("USUARIOS").Rows(0)("Usuarios").ToString.Trim
                cboTerminal.Text = ds.Tables("USUARIOS").Rows(0)("TERMINAL").ToString.Trim
                cboEmisor.Text = ds.Tables("USUARIOS").Rows(0)("EMISOR").ToString.Trim
                cboSucursal.Text = ds.Tables("USUARIOS").Rows(0)("SUCURSAL").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists each company name once, sorted; it runs on load and again on every terminal change.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql As String
            sql = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"

            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.Fill(ds)
            cboEmisor.DataSource = (ds.Tables(0))
            cboEmisor.DisplayMember = (ds.Tables(0).Columns(0).Caption.ToString)

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Filters by cboEmisor.Text as it is at call time; an emisor with no sucursales leaves the
    ''' list empty.
    ''' </summary>
    Private Sub cargar_sucursales()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim sql As String
            sql = "SELECT DISTINCT NOMBRE FROM SUCURSALES WHERE EMISOR= @emisor ORDER BY NOMBRE asc"

            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@emisor", cboEmisor.Text)
            da.Fill(ds)
            cboSucursal.DataSource = (ds.Tables(0))
            cboSucursal.DisplayMember = (ds.Tables(0).Columns(0).Caption.ToString)

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sucursales are reloaded first, then the terminal rule is applied. Under GENERAL the emisor
    ''' and sucursal text is cleared, so a user saved afterwards gets empty EMISOR and SUCURSAL.
    ''' </summary>
    Private Sub cboEmisor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmisor.SelectedIndexChanged
        cargar_sucursales()

        If cboTerminal.Text = "GENERAL" Then
            cboEmisor.Enabled = False
            cboSucursal.Enabled = False
            cboEmisor.Text = ""
            cboSucursal.Text = ""
        ElseIf cboTerminal.Text = "CENTRAL" Then
            cboEmisor.Enabled = True
            cboSucursal.Enabled = False
            cboSucursal.Text = ""
        Else
            cboEmisor.Enabled = True
            cboSucursal.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same three-way rule as cboEmisor_SelectedIndexChanged; a change to one branch
    ''' must be copied to the other handler to keep them consistent.
    ''' </summary>
    Private Sub cboTerminal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTerminal.SelectedIndexChanged
        cargar_emisores()

        If cboTerminal.Text = "GENERAL" Then
            cboEmisor.Enabled = False
            cboSucursal.Enabled = False
            cboEmisor.Text = ""
            cboSucursal.Text = ""
        ElseIf cboTerminal.Text = "CENTRAL" Then
            cboEmisor.Enabled = True
            cboSucursal.Enabled = False
            cboSucursal.Text = ""
        Else
            cboEmisor.Enabled = True
            cboSucursal.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores browse mode and reloads the user list; the password boxes are not cleared here.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        btnGuardar.Enabled = False
        btnEliminar.Enabled = True
        btnCambiarContraseña.Enabled = True
        btnCancelar.Enabled = False
        cargar()
    End Sub
End Class
