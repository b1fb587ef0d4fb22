' Maintains the SUCURSALES table through a form. On load, cboEmisor is filled from the distinct
' EMPRESA values of EMISORES and cboNombre from the distinct branch names. Picking a name runs a
' lookup that copies that branch's row into the detail boxes and its ID into txtId. Nuevo clears
' and unlocks the boxes for GuardarSucursal, which inserts only when no row has that name;
' Modificar unlocks them for btnActualizar_Click, which updates the row whose ID is in txtId. Each
' database step opens its own connection from strconexion and closes it in Finally, and each
' successful write or cancel rebinds the branch list, which reselects the first listed branch and
' refills the boxes.
Imports MySql.Data.MySqlClient


Public Class frmSucursales

    Private Sub frmSucursales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The emisor list is bound first, so that loading the branches, which fills the detail
        ' fields through the selection handler, shows the first branch's own emisor.
        cargar_emisores()
        cargar_sucursales()
    End Sub

    ''' <summary>
    ''' Binds cboEmisor to the distinct EMPRESA values of EMISORES in ascending order, so a company
    ''' stored several times appears once. Columns(0).Caption equals the column name when no caption
    ''' was set, so DisplayMember becomes EMPRESA. On any failure the error is shown and no new
    ''' binding is made.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim NTabla As New DataTable
        Dim Nds As New DataSet


        Try

            NConexion.ConnectionString = strconexion
            NConexion.Open()


            Dim sqladapter As String
            sqladapter = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"

            NAdaptador.SelectCommand = New MySqlCommand(sqladapter, NConexion)
            ' Filling a DataSet creates its first table from the query's result, which is what
            ' Tables(0) reads below.
            NAdaptador.Fill(Nds)
            cboEmisor.DataSource = Nds.Tables(0)
            cboEmisor.DisplayMember = Nds.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' The state check skips Close when Open itself failed, because the connection is then
            ' still closed.
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Rebinds cboNombre to the distinct branch names. Binding selects the first name and raises
    ''' cboNombre_SelectedIndexChanged, so every call also reloads the detail boxes and txtId from
    ''' that first branch, replacing whatever was on screen.
    ''' </summary>
    Private Sub cargar_sucursales()
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim NTabla As New DataTable
        Dim Nds As New DataSet


        Try

            NConexion.ConnectionString = strconexion
            NConexion.Open()


            Dim sqladapter As String
            sqladapter = "SELECT DISTINCT NOMBRE FROM SUCURSALES ORDER BY NOMBRE asc"

            NAdaptador.SelectCommand = New MySqlCommand(sqladapter, NConexion)
            NAdaptador.Fill(Nds)
            ' DisplayMember is set before DataSource so that, when binding raises the selection
            ' event, cboNombre.Text already holds the NOMBRE value and not the row object's type
            ' name; the lookup in cboNombre_SelectedIndexChanged searches by that text.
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
    ''' Prepares a blank entry: empties the boxes, unlocks the editable ones, enables Guardar and
    ''' Cancelar and disables Nuevo. The emptied required fields turn gold through their TextChanged
    ''' handlers.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        btnGuardar.Enabled = True
        cboNombre.Text = String.Empty
        txtCalle.Text = String.Empty
        txtColonia.Text = String.Empty
        txtCp.Text = String.Empty
        txtEstado.Text = String.Empty
        txtMunicipio.Text = String.Empty
        txtNoExtEmisor.Text = String.Empty
        txtNoInteriorEmisor.Text = String.Empty
        txtPais.Text = String.Empty
        txtSerie.Text = String.Empty
        txtFolioEgreso.Text = String.Empty
        txtFolioIngreso.Text = String.Empty
        ' txtId is cleared as well, so the blank form carries no ID from the branch shown before.
        txtId.Text = String.Empty
        txtSerie.Enabled = True
        txtFolioEgreso.Enabled = True
        txtFolioIngreso.Enabled = True
        txtCalle.Enabled = True
        txtColonia.Enabled = True
        txtCp.Enabled = True
        txtEstado.Enabled = True
        txtMunicipio.Enabled = True
        txtNoExtEmisor.Enabled = True
        txtNoInteriorEmisor.Enabled = True
        txtPais.Enabled = True
        cboEmisor.Enabled = True
        ' Clearing the selection leaves cboEmisor.Text empty, so the required-field check in
        ' GuardarSucursal fails until an emisor is given.
        cboEmisor.SelectedIndex = -1
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        cboNombre.Focus()
    End Sub

    ''' <summary>
    ''' Leaves a new or modified entry without writing: cargar_sucursales reselects the first branch
    ''' and refills the boxes from the database, discarding typed values, and then the detail boxes
    ''' are locked again.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnModificar.Enabled = True
        btnNuevo.Enabled = True
        cargar_sucursales()
        txtSerie.Enabled = False
        txtFolioEgreso.Enabled = False
        txtFolioIngreso.Enabled = False
        txtCalle.Enabled = False
        txtColonia.Enabled = False
        txtCp.Enabled = False
        txtEstado.Enabled = False
        txtMunicipio.Enabled = False
        txtNoExtEmisor.Enabled = False
        txtNoInteriorEmisor.Enabled = False
        txtPais.Enabled = False
        cboEmisor.Enabled = False
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardarSucursal()
    End Sub

    ''' <summary>
    ''' Inserts a branch from the form in this order: look up the typed name, ask for confirmation
    ''' only when no row has it, check the six required fields, insert, then reload and lock the
    ''' form. A name already stored gives "Ya Existe el Registro" and nothing is written; answering
    ''' No or leaving a required field empty leaves the form as it was.
    ''' </summary>
    Private Sub GuardarSucursal()

        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim NTabla As New DataTable
        Dim Nds As New DataSet


        Try

            NConexion.ConnectionString = strconexion
            NComando.CommandText = "SELECT * FROM SUCURSALES WHERE NOMBRE = @NOMBRE;"
            NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
            NConexion.Open()
            NComando.Connection = NConexion
            NAdaptador.SelectCommand = NComando
            ' Fill leaves an already open connection open, so NComando can run the INSERT below on
            ' the same connection without reopening it.
            NAdaptador.Fill(Nds, "0")
            Dim contador As Integer
            contador = Nds.Tables(0).Rows.Count

            ' Example: with Centro and Norte stored, typing Norte returns 1 row and goes to the
            ' Else message; typing Sur returns 0 and continues to the prompt.
            If (contador = 0) Then
                Dim resultadoMsg As DialogResult
                resultadoMsg = MessageBox.Show("Guardar Emisor en Sistema", "Guardar", MessageBoxButtons.YesNo)
                If (resultadoMsg = DialogResult.Yes) Then

                    ' Only these six fields are required; street, colonia, CP, estado, municipio
                    ' and both street numbers may be saved empty.
                    If cboNombre.Text <> String.Empty And txtPais.Text <> String.Empty And cboEmisor.Text <> String.Empty And txtSerie.Text <> String.Empty And txtFolioIngreso.Text <> String.Empty And txtFolioEgreso.Text <> String.Empty Then

                        NComando.Connection = NConexion
                        NComando.CommandText = "INSERT INTO SUCURSALES (NOMBRE,CALLE,CP,COLONIA,ESTADO,MUNICIPIO,NOEXT,PAIS,NOINT, EMISOR, SERIE, FOLIO_INGRESO, FOLIO_EGRESO)VALUES(@NOMBRE, @CALLE, @CP, @COLONIA, @ESTADO, @MUNICIPIO, @NOEXT, @PAIS, @NOINT, @EMISOR, @SERIE, @FOLIO_INGRESO, @FOLIO_EGRESO)"
                        ' The SELECT left @NOMBRE in the collection; clearing it lets the INSERT's
                        ' full parameter set be added from scratch without holding that name
                        ' twice.
                        NComando.Parameters.Clear()
                        NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
                        NComando.Parameters.AddWithValue("@CALLE", txtCalle.Text)
                        NComando.Parameters.AddWithValue("@CP", txtCp.Text)
                        NComando.Parameters.AddWithValue("@COLONIA", txtColonia.Text)
                        NComando.Parameters.AddWithValue("@ESTADO", txtEstado.Text)
                        NComando.Parameters.AddWithValue("@MUNICIPIO", txtMunicipio.Text)
                        NComando.Parameters.AddWithValue("@NOEXT", txtNoExtEmisor.Text)
                        NComando.Parameters.AddWithValue("@PAIS", txtPais.Text)
                        NComando.Parameters.AddWithValue("@NOINT", txtNoInteriorEmisor.Text)
                        NComando.Parameters.AddWithValue("@EMISOR", cboEmisor.Text)
                        NComando.Parameters.AddWithValue("@SERIE", txtSerie.Text)
                        NComando.Parameters.AddWithValue("@FOLIO_INGRESO", txtFolioIngreso.Text)
                        NComando.Parameters.AddWithValue("@FOLIO_EGRESO", txtFolioEgreso.Text)
                        NComando.ExecuteNonQuery()
                        ' The reload reselects the first listed branch, so the boxes afterwards
                        ' show that branch and not necessarily the one just saved.
                        cargar_sucursales()
                        btnGuardar.Enabled = False
                        btnCancelar.Enabled = False
                        btnNuevo.Enabled = True
                        btnActualizar.Enabled = False
                        btnModificar.Enabled = True
                        txtSerie.Enabled = False
                        txtFolioEgreso.Enabled = False
                        txtFolioIngreso.Enabled = False
                        txtCalle.Enabled = False
                        txtColonia.Enabled = False
                        txtCp.Enabled = False
                        txtEstado.Enabled = False
                        txtMunicipio.Enabled = False
                        txtNoExtEmisor.Enabled = False
                        txtNoInteriorEmisor.Enabled = False
                        txtPais.Enabled = False
                        cboEmisor.Enabled = False
                    Else
                        MsgBox("LLena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                        ' Exit Sub inside Try still runs Finally, so the connection opened above
                        ' is closed on every early exit.
                        Exit Sub
                    End If

                    ' Reached only after a successful insert, since the missing-field path exits
                    ' before it.
                    MsgBox("Guardada", MsgBoxStyle.Information, "Sucursal")

                Else
                    Exit Sub
                End If

            Else

                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Agregar Sucursal")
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
    ''' Unlocks the detail boxes for editing the selected branch and enables Actualizar and
    ''' Cancelar; Guardar ends disabled.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnActualizar.Enabled = True
        btnGuardar.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = True
        btnModificar.Enabled = False
        txtSerie.Enabled = True
        txtFolioEgreso.Enabled = True
        txtFolioIngreso.Enabled = True
        txtCalle.Enabled = True
        txtColonia.Enabled = True
        txtCp.Enabled = True
        txtEstado.Enabled = True
        txtMunicipio.Enabled = True
        txtNoExtEmisor.Enabled = True
        txtNoInteriorEmisor.Enabled = True
        txtPais.Enabled = True
        cboEmisor.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the boxes back to the branch whose ID is in txtId. Steps: required-field check, a
    ''' name-clash check against other rows, the UPDATE, then reload and lock. Each failure shows
    ''' its own message and leaves the form editable.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click

        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim NTabla As New DataTable
        Dim Nds As New DataSet
        Try

            If cboNombre.Text <> String.Empty And txtPais.Text <> String.Empty And cboEmisor.Text <> String.Empty And txtSerie.Text <> String.Empty And txtFolioIngreso.Text <> String.Empty And txtFolioEgreso.Text <> String.Empty Then

                NConexion.ConnectionString = strconexion

                ' The WHERE uses txtId, which only cboNombre_SelectedIndexChanged fills. The row
                ' changed is the last one selected, even if the name was retyped, and NOMBRE
                ' itself can be renamed here, but not to the name of another branch.
                Dim NCadena As String = "UPDATE SUCURSALES SET NOMBRE =(@NOMBRE), CALLE =(@CALLE), CP =(@CP), COLONIA =(@COLONIA), ESTADO =(@ESTADO), MUNICIPIO =(@MUNICIPIO), NOEXT =(@NOEXT), PAIS =(@PAIS), NOINT =(@NOINT), EMISOR =(@EMISOR), SERIE =(@SERIE), FOLIO_INGRESO =(@FOLIO_INGRESO), FOLIO_EGRESO =(@FOLIO_EGRESO) WHERE ID = (@ID) "

                NConexion.Open()
                ' Example: with ID 3 Centro and ID 5 Norte, saving ID 5 as Norte counts 0 because
                ' its own row is excluded, while saving it as Centro counts 1 and is refused.
                ' COUNT(*) comes back as a 64-bit integer, hence CInt.
                NComando = New MySqlCommand("SELECT COUNT(*) FROM SUCURSALES WHERE NOMBRE = @NOMBRE AND ID <> @ID", NConexion)
                NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
                NComando.Parameters.AddWithValue("@ID", txtId.Text)
                If CInt(NComando.ExecuteScalar()) > 0 Then
                    MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Modificar Sucursal")
                    ' Returning here still closes the connection in Finally and keeps the boxes
                    ' unlocked for another attempt.
                    Exit Sub
                End If

                NComando = New MySqlCommand(NCadena, NConexion)
                NComando.Parameters.AddWithValue("@NOMBRE", cboNombre.Text)
                NComando.Parameters.AddWithValue("@CALLE", txtCalle.Text)
                NComando.Parameters.AddWithValue("@CP", txtCp.Text)
                NComando.Parameters.AddWithValue("@COLONIA", txtColonia.Text)
                NComando.Parameters.AddWithValue("@ESTADO", txtEstado.Text)
                NComando.Parameters.AddWithValue("@MUNICIPIO", txtMunicipio.Text)
                NComando.Parameters.AddWithValue("@NOEXT", txtNoExtEmisor.Text)
                NComando.Parameters.AddWithValue("@PAIS", txtPais.Text)
                NComando.Parameters.AddWithValue("@NOINT", txtNoInteriorEmisor.Text)
                NComando.Parameters.AddWithValue("@EMISOR", cboEmisor.Text)
                NComando.Parameters.AddWithValue("@SERIE", txtSerie.Text)
                NComando.Parameters.AddWithValue("@FOLIO_INGRESO", txtFolioIngreso.Text)
                NComando.Parameters.AddWithValue("@FOLIO_EGRESO", txtFolioEgreso.Text)
                NComando.Parameters.AddWithValue("@ID", txtId.Text)

                Dim NFilasAfectadas As Integer
                NFilasAfectadas = NComando.ExecuteNonQuery
                ' Zero means no row was changed for that ID; the form stays in edit mode, so
                ' nothing appears saved.
                If NFilasAfectadas = 0 Then
                    MsgBox("No se encontró el registro a modificar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Alerta")
                    Exit Sub
                End If

                btnActualizar.Enabled = False
                btnGuardar.Enabled = False
                ' As in GuardarSucursal, the reload moves the selection to the first listed
                ' branch.
                cargar_sucursales()
                btnCancelar.Enabled = False
                btnModificar.Enabled = True
                txtSerie.Enabled = False
                txtFolioEgreso.Enabled = False
                txtFolioIngreso.Enabled = False
                txtCalle.Enabled = False
                txtColonia.Enabled = False
                txtCp.Enabled = False
                txtEstado.Enabled = False
                txtMunicipio.Enabled = False
                txtNoExtEmisor.Enabled = False
                txtNoInteriorEmisor.Enabled = False
                txtPais.Enabled = False
                cboEmisor.Enabled = False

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
    ''' Required-field marker: gold while empty, green-yellow once filled. The same body serves the
    ''' six fields checked before saving and updating; ctrl takes the sender so Text and BackColor
    ''' are handled the same way for each control.
    ''' </summary>
    Private Sub cboNombre_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Same marker for the required country field.
    ''' </summary>
    Private Sub txtPais_TextChanged(sender As Object, e As EventArgs) Handles txtPais.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Same marker for the required emisor field; it also recolors when the lookup or Nuevo sets
    ''' its text.
    ''' </summary>
    Private Sub cboEmisor_TextChanged(sender As Object, e As EventArgs) Handles cboEmisor.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Loads the branch named in cboNombre.Text into the detail boxes and txtId. It fires when the
    ''' user picks a name and whenever cargar_sucursales rebinds the list. Only the first matching
    ''' row is used; if none matches, every box, txtId included, keeps its previous value.
    ''' </summary>
    Private Sub cboNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedIndexChanged
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim NTabla As New DataTable
        Dim Nds As New DataSet

        Dim codigo As String
        codigo = cboNombre.Text.ToString

        Try

            NConexion.ConnectionString = strconexion
            NConexion.Open()

            Dim sqladapter As String
            sqladapter = "SELECT * FROM SUCURSALES WHERE NOMBRE = @NOMBRE"


            NAdaptador.SelectCommand = New MySqlCommand(sqladapter, NConexion)
            NAdaptador.SelectCommand.Parameters.AddWithValue("@NOMBRE", codigo)
            NAdaptador.Fill(Nds, "SUCURSALES")


            ' DefaultView has no filter here, so its Count equals the number of rows returned.
            If Nds.Tables("SUCURSALES").DefaultView.Count > 0 Then

                ' ToString turns a NULL column into an empty string, so Trim never receives
                ' Nothing and empty database values show as empty boxes.
                txtCalle.Text = Nds.Tables("SUCURSALES").Rows(0)("CALLE").ToString.Trim

                txtCp.Text = Nds.Tables("SUCURSALES").Rows(0)("CP").ToString.Trim

                txtColonia.Text = Nds.Tables("SUCURSALES").Rows(0)("COLONIA").ToString.Trim

                txtEstado.Text = Nds.Tables("SUCURSALES").Rows(0)("ESTADO").ToString.Trim

                txtMunicipio.Text = Nds.Tables("SUCURSALES").Rows(0)("MUNICIPIO").ToString.Trim

                txtNoExtEmisor.Text = Nds.Tables("SUCURSALES").Rows(0)("NOEXT").ToString.Trim

                txtNoInteriorEmisor.Text = Nds.Tables("SUCURSALES").Rows(0)("NOINT").ToString.Trim

                txtPais.Text = Nds.Tables("SUCURSALES").Rows(0)("PAIS").ToString.Trim

                cboEmisor.Text = Nds.Tables("SUCURSALES").Rows(0)("EMISOR").ToString.Trim

                txtSerie.Text = Nds.Tables("SUCURSALES").Rows(0)("SERIE").ToString.Trim

                txtFolioIngreso.Text = Nds.Tables("SUCURSALES").Rows(0)("FOLIO_INGRESO").ToString.Trim

                txtFolioEgreso.Text = Nds.Tables("SUCURSALES").Rows(0)("FOLIO_EGRESO").ToString.Trim

                ' txtTimbresAsignados is filled only here; neither the insert nor the update
                ' writes TIMBRES_ASIGNADOS.
                txtTimbresAsignados.Text = Nds.Tables("SUCURSALES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim

                ' This ID also excludes the branch's own row from the name-clash count in
                ' btnActualizar_Click.
                txtId.Text = Nds.Tables("SUCURSALES").Rows(0)("ID").ToString.Trim

            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
        ' These run after the Try, so every selection change, whether the lookup succeeded or not,
        ' turns off Actualizar and Guardar.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
    End Sub

    ''' <summary>
    ''' Same marker for the required series field.
    ''' </summary>
    Private Sub txtSerie_TextChanged(sender As Object, e As EventArgs) Handles txtSerie.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Same marker for the required income folio field.
    ''' </summary>
    Private Sub txtFolioIngreso_TextChanged(sender As Object, e As EventArgs) Handles txtFolioIngreso.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Same marker for the required expense folio field.
    ''' </summary>
    Private Sub txtFolioEgreso_TextChanged(sender As Object, e As EventArgs) Handles txtFolioEgreso.TextChanged
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub


End Class
