Imports MySql.Data.MySqlClient

''' <summary>
''' Customers (table CUENTAS). NOMBRE is the text key that the invoice wizard, the directory and
''' the reports use; EMISOR holds the owning issuer's EMPRESA, and the invoice wizard only lists
''' the customers of the chosen issuer.
''' </summary>
Public Class frmCuentas

    Private Sub frmCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Issuers load first: binding cboNombre selects the first customer, and its EMISOR text only
        ' selects an entry once the issuer list is bound.
        cargar_emisores()
        cargar_clientes()
        ' Fields start locked, and only btnNuevo_Click or btnModificar_Click unlock them;
        ' Cancelar, a save and an update lock them again.
        habilitarCampos(False)
    End Sub

    ''' <summary>
    ''' Fills cboEmisor with each issuer name once, sorted; agregarParametros stores whatever
    ''' cboEmisor.Text shows in EMISOR, so the issuer is linked by name, not by ID.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim NConexion As New MySqlConnection()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            ' Each call opens its own connection, and Finally closes it whenever Open succeeded,
            ' even when Fill throws.
            NConexion.ConnectionString = strconexion
            NConexion.Open()

            NAdaptador.SelectCommand = New MySqlCommand("SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc", NConexion)
            NAdaptador.Fill(Nds)
            ' The only column is EMPRESA, and a DataColumn's Caption defaults to its ColumnName,
            ' so this yields "EMPRESA".
            cboEmisor.DisplayMember = Nds.Tables(0).Columns(0).Caption.ToString
            cboEmisor.DataSource = Nds.Tables(0)
        Catch ex As Exception
            ' On any failure the message is shown and the combo keeps whatever it was bound to
            ' before.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    Private Sub cargar_clientes()
        Dim NConexion As New MySqlConnection()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NConexion.Open()

            ' DISTINCT lists a repeated name once; the selection handler then loads only the first
            ' row that carries it.
            NAdaptador.SelectCommand = New MySqlCommand("SELECT DISTINCT NOMBRE FROM CUENTAS ORDER BY NOMBRE asc", NConexion)
            NAdaptador.Fill(Nds)
            ' Binding selects the first customer, which fills the fields through
            ' cboNombre_SelectedIndexChanged; DisplayMember comes first so that the handler already
            ' reads the name, not the row object.
            cboNombre.DisplayMember = Nds.Tables(0).Columns(0).Caption.ToString
            cboNombre.DataSource = Nds.Tables(0)
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every field of pnlDatos; the labels stay as they are.
    ''' </summary>
    Private Sub habilitarCampos(ByVal estado As Boolean)
        For Each campo As Control In pnlDatos.Controls
            If Not TypeOf campo Is Label Then
                campo.Enabled = estado
            End If
        Next
    End Sub

    Private Sub cboNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedIndexChanged
        Dim NConexion As New MySqlConnection()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NConexion.Open()

            NAdaptador.SelectCommand = New MySqlCommand("SELECT * FROM CUENTAS WHERE NOMBRE = @NOMBRE", NConexion)
            NAdaptador.SelectCommand.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
            NAdaptador.Fill(Nds, "CUENTAS")

            ' With no filter on the view this equals the row count; zero matches leave every box
            ' with its previous value.
            If Nds.Tables("CUENTAS").DefaultView.Count > 0 Then
                ' Values are trimmed, so padding stored in the table never reaches the boxes; ID
                ' goes to txtId because btnActualizar_Click keys its duplicate check and its
                ' UPDATE on it.
                txtId.Text = Nds.Tables("CUENTAS").Rows(0)("ID").ToString.Trim
                txtRfc.Text = Nds.Tables("CUENTAS").Rows(0)("RFC").ToString.Trim
                txtCalleReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("CALLE").ToString.Trim
                txtNoExtReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("NOEXT").ToString.Trim
                txtColoniaReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("COLONIA").ToString.Trim
                txtLocalidadReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("LOCALIDAD").ToString.Trim
                txtMunicipioReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("MUNICIPIO").ToString.Trim
                txtEstadoReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("ESTADO").ToString.Trim
                txtPaisReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("PAIS").ToString.Trim
                txtCpReceptor.Text = Nds.Tables("CUENTAS").Rows(0)("CP").ToString.Trim
                txtEmail1.Text = Nds.Tables("CUENTAS").Rows(0)("EMAIL1").ToString.Trim
                txtEmail2.Text = Nds.Tables("CUENTAS").Rows(0)("EMAIL2").ToString.Trim
                txtFamilia.Text = Nds.Tables("CUENTAS").Rows(0)("FAMILIA").ToString.Trim
                txtDescuento.Text = Nds.Tables("CUENTAS").Rows(0)("DESCUENTO").ToString.Trim
                cboEmisor.Text = Nds.Tables("CUENTAS").Rows(0)("EMISOR").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
        ' Both save buttons go off on every selection change; only btnNuevo_Click and
        ' btnModificar_Click turn one of them back on.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the form in new-customer mode: only Guardar and Cancelar stay active and every box is
    ''' cleared. txtId is emptied because the INSERT lists no ID.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        habilitarCampos(True)
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        cboNombre.Text = String.Empty
        txtId.Text = String.Empty
        txtRfc.Text = String.Empty
        txtCalleReceptor.Text = String.Empty
        txtNoExtReceptor.Text = String.Empty
        txtColoniaReceptor.Text = String.Empty
        txtLocalidadReceptor.Text = String.Empty
        txtMunicipioReceptor.Text = String.Empty
        txtEstadoReceptor.Text = String.Empty
        txtPaisReceptor.Text = String.Empty
        txtCpReceptor.Text = String.Empty
        txtEmail1.Text = String.Empty
        txtEmail2.Text = String.Empty
        txtFamilia.Text = String.Empty
        ' Starts at "0" so the required discount is already filled; txtDescuento_KeyPress lets
        ' only digits and Backspace be typed here.
        txtDescuento.Text = "0"
        ' No issuer is preselected, so camposObligatorios fails until the user picks one.
        cboEmisor.SelectedIndex = -1
        cboNombre.Focus()
    End Sub

    ''' <summary>
    ''' Drops any edit: cargar_clientes rebinds the list and, through the selection handler, refills
    ''' the boxes from the database.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        habilitarCampos(False)
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        cargar_clientes()
    End Sub

    ''' <summary>
    ''' Keeps the loaded values and txtId, which the UPDATE uses to find the row; only Actualizar
    ''' and Cancelar stay active.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        habilitarCampos(True)
        btnActualizar.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' Name, RFC, issuer and discount are the Gold fields.
    ''' </summary>
    Private Function camposObligatorios() As Boolean
        ' VB's And evaluates all four tests, and the result is True only when none of the four
        ' texts is empty; a text of only spaces counts as filled. Example: name ACME with an empty
        ' RFC gives False.
        Return cboNombre.Text <> String.Empty And txtRfc.Text <> String.Empty And cboEmisor.Text <> String.Empty And txtDescuento.Text <> String.Empty
    End Function

    ''' <summary>
    ''' Values shared by the INSERT and the UPDATE.
    ''' </summary>
    Private Sub agregarParametros(ByVal NComando As MySqlCommand)
        ' These names must match the placeholders of both the INSERT and the UPDATE, and every
        ' value goes as text, DESCUENTO included. btnActualizar_Click adds @ID after this call.
        NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
        NComando.Parameters.AddWithValue("@RFC", txtRfc.Text)
        NComando.Parameters.AddWithValue("@CALLE", txtCalleReceptor.Text)
        NComando.Parameters.AddWithValue("@NOEXT", txtNoExtReceptor.Text)
        NComando.Parameters.AddWithValue("@COLONIA", txtColoniaReceptor.Text)
        NComando.Parameters.AddWithValue("@LOCALIDAD", txtLocalidadReceptor.Text)
        NComando.Parameters.AddWithValue("@MUNICIPIO", txtMunicipioReceptor.Text)
        NComando.Parameters.AddWithValue("@ESTADO", txtEstadoReceptor.Text)
        NComando.Parameters.AddWithValue("@PAIS", txtPaisReceptor.Text)
        NComando.Parameters.AddWithValue("@CP", txtCpReceptor.Text)
        NComando.Parameters.AddWithValue("@EMAIL1", txtEmail1.Text)
        NComando.Parameters.AddWithValue("@EMAIL2", txtEmail2.Text)
        NComando.Parameters.AddWithValue("@FAMILIA", txtFamilia.Text)
        NComando.Parameters.AddWithValue("@DESCUENTO", txtDescuento.Text)
        NComando.Parameters.AddWithValue("@EMISOR", cboEmisor.Text)
    End Sub

    ''' <summary>
    ''' After a save or an update the invoice wizard reloads its customer list.
    ''' </summary>
    Private Sub terminarEdicion(ByVal nombre As String)
        bolCargarClientes = True
        bolNuevoCliente = False
        habilitarCampos(False)
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        ' The name arrives already evaluated, before this rebinding resets cboNombre.Text; setting
        ' it back reselects the saved customer and reloads its boxes from the row just written.
        cargar_clientes()
        cboNombre.Text = nombre
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardarCuenta()
    End Sub

    ''' <summary>
    ''' The steps run in order: look up the name, ask for confirmation, check the required fields,
    ''' then INSERT on the same command and connection. Example: typing an existing name shows "Ya
    ''' Existe el Registro" before any question is asked.
    ''' </summary>
    Private Sub GuardarCuenta()
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NComando.CommandText = "SELECT * FROM CUENTAS WHERE NOMBRE = @NOMBRE;"
            NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
            NConexion.Open()
            NComando.Connection = NConexion
            NAdaptador.SelectCommand = NComando
            ' The result table is named "0" and read back by position as Tables(0).
            NAdaptador.Fill(Nds, "0")

            If Nds.Tables(0).Rows.Count = 0 Then
                Dim resultadoMsg As DialogResult
                resultadoMsg = MessageBox.Show("Guardar Cuenta en Sistema", "Guardar", MessageBoxButtons.YesNo)
                If resultadoMsg = DialogResult.Yes Then
                    If camposObligatorios() Then
                        NComando.CommandText = "INSERT INTO CUENTAS (NOMBRE,RFC,CALLE,NOEXT,COLONIA,LOCALIDAD,MUNICIPIO,ESTADO,PAIS,CP,EMAIL1,EMAIL2,FAMILIA,DESCUENTO,EMISOR)VALUES(@NOMBRE,@RFC,@CALLE,@NOEXT,@COLONIA,@LOCALIDAD,@MUNICIPIO,@ESTADO,@PAIS,@CP,@EMAIL1,@EMAIL2,@FAMILIA,@DESCUENTO,@EMISOR)"
                        ' @NOMBRE is still attached from the SELECT; clearing first lets
                        ' agregarParametros add every value exactly once.
                        NComando.Parameters.Clear()
                        agregarParametros(NComando)
                        NComando.ExecuteNonQuery()
                        ' This runs before the "Guardada" message, so the list already holds the
                        ' new customer when the message appears.
                        terminarEdicion(cboNombre.Text)
                    Else
                        MsgBox("LLena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                        ' Exit Sub leaves the form in new mode with the typed values intact, and
                        ' Finally still closes the connection.
                        Exit Sub
                    End If
                    MsgBox("Guardada", MsgBoxStyle.Information, "Cuenta")
                Else
                    Exit Sub
                End If
            Else
                ' Nothing is written and the form stays in new mode, so the name can be changed
                ' and saved again.
                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Nuevo Receptor")
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Checks the required fields before connecting, rejects a name owned by another ID, then
    ''' rewrites every column of the row whose ID is in txtId.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            If camposObligatorios() Then
                NConexion.ConnectionString = strconexion
                NConexion.Open()

                ' A rename may not take the name of another customer.
                NComando = New MySqlCommand("SELECT * FROM CUENTAS WHERE NOMBRE = @NOMBRE AND ID <> @ID", NConexion)
                NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
                ' Excluding the edited row lets an unchanged name pass. Example: when editing ID 7
                ' named ACME while ID 9 is BETA, keeping ACME finds no row, and renaming to BETA
                ' finds ID 9 and is refused.
                NComando.Parameters.AddWithValue("@ID", txtId.Text)
                NAdaptador.SelectCommand = NComando
                NAdaptador.Fill(Nds, "0")
                If Nds.Tables(0).Rows.Count > 0 Then
                    MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Modificar Receptor")
                    Exit Sub
                End If

                ' Only CUENTAS is written here; this statement does not touch rows elsewhere that
                ' hold the customer's name as text.
                NComando = New MySqlCommand("UPDATE CUENTAS SET NOMBRE =(@NOMBRE), RFC =(@RFC), CALLE =(@CALLE), NOEXT =(@NOEXT), COLONIA =(@COLONIA), LOCALIDAD =(@LOCALIDAD), MUNICIPIO =(@MUNICIPIO), ESTADO =(@ESTADO), PAIS =(@PAIS), CP =(@CP), EMAIL1 =(@EMAIL1), EMAIL2 =(@EMAIL2), FAMILIA =(@FAMILIA), DESCUENTO =(@DESCUENTO), EMISOR =(@EMISOR) WHERE ID = (@ID)", NConexion)
                agregarParametros(NComando)
                NComando.Parameters.AddWithValue("@ID", txtId.Text)
                NComando.ExecuteNonQuery()

                terminarEdicion(cboNombre.Text)
                MsgBox("Registro Modificado", MsgBoxStyle.Information, "Aviso")
            Else
                MsgBox("LLena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gold marks an empty required field and GreenYellow a filled one.
    ''' </summary>
    Private Sub campoObligatorio_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged, txtRfc.TextChanged, cboEmisor.TextChanged, txtDescuento.TextChanged
        ' This also fires when code sets the text, so loading a record or clearing for Nuevo
        ' recolours the four boxes at once. Example: Nuevo empties RFC, turning it Gold, and
        ' typing one letter turns it GreenYellow.
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    Private Sub cboNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboNombre.KeyPress
        ' Only keystrokes are changed, so names typed here come out in upper case; text set by
        ' code keeps its case.
        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' The discount is a whole-number percentage.
    ''' </summary>
    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress
        ' InStr returns the 1-based position of the key in the digit string, or 0 when it is
        ' absent; Backspace is let through so text can be deleted, and setting KeyChar to Nothing
        ' drops the key. Example: "5" gives 6 and is kept, "." gives 0 and is dropped, so "12.5"
        ' cannot be typed.
        If InStr(1, "0123456789", e.KeyChar) = 0 And e.KeyChar <> ControlChars.Back Then
            e.KeyChar = Nothing
        End If
    End Sub

End Class
