' Maintains the EMPLEADOS table in MySQL through one form that switches between a read-only view
' and two edit modes. On load it fills the emitter list and then the name list. Binding cboNombre
' fires its selection handler, which reads that employee's row into the panel fields and records
' the name in empleadoSeleccionado. Nuevo clears and unlocks the fields for GuardarEmpleado, which
' inserts only when no row already has that name. Modificar unlocks them for btnActualizar_Click,
' which updates the rows still carrying empleadoSeleccionado. Apart from the name and emitter,
' list fields are stored as their selected position, so each list's item order is part of the
' stored data.
Imports MySql.Data.MySqlClient
Imports System.Data

Public Class frmEmpleados

    ''' <summary>
    ''' Name of the employee last chosen in cboNombre, recorded before the record is read;
    ''' btnActualizar_Click uses it to find the rows to update after the name box has been edited.
    ''' </summary>
    Public empleadoSeleccionado As String


    Private Sub frmEmpleados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Emitters are bound first because binding cboNombre in cargar_empleados raises its
        ' selection handler, and that handler sets cboEmisor.Text from the loaded record.
        cargar_emisores()
        cargar_empleados()
        Me.Show()
        ' The form opens read-only: every panel control stays locked until Nuevo or Modificar
        ' unlocks it, and there is nothing yet to cancel.
        For Each ctrl As Control In pnlEmpleados.Controls
            ctrl.Enabled = False
        Next
        btnCancelar.Enabled = False
    End Sub

    Private Sub cargar_empleados()
        Dim conn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim DataAdapter As New MySqlDataAdapter
        Dim DataTable As New DataTable
        Dim DataSet As New DataSet
        Dim sql As String

        Try
            conn.ConnectionString = strconexion

            conn.Open()

            ' DISTINCT gives one entry per name even when several rows share it; selecting such a
            ' name later loads only the first matching row.
            sql = "SELECT DISTINCT NOMBRE FROM EMPLEADOS ORDER BY NOMBRE asc"
            DataAdapter.SelectCommand = New MySqlCommand(sql, conn)
            DataAdapter.Fill(DataSet)
            ' The caption of a filled column is its column name, NOMBRE. Assigning DataSource next
            ' selects the first name and raises cboNombre_SelectedIndexChanged, which is how
            ' btnCancelar_Click, btnActualizar_Click and GuardarEmpleado refresh the fields.
            cboNombre.DisplayMember = DataSet.Tables(0).Columns(0).Caption.ToString
            cboNombre.DataSource = DataSet.Tables(0)


        Catch ex As Exception
            ' If the query fails, DataSource is never reassigned, so the combo keeps its previous
            ' list; Finally still closes the connection.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try
    End Sub
    Private Sub cargar_emisores()
        Dim conn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim DataAdapter As New MySqlDataAdapter
        Dim DataAdapter2 As New MySqlDataAdapter
        Dim DataTable As New DataTable
        Dim DataSet As New DataSet
        Dim sql As String

        Try
            conn.ConnectionString = strconexion

            conn.Open()

            ' UNION merges company names and branch names into one column named after the first
            ' SELECT (EMPRESA), dropping duplicates across both tables.
            sql = "SELECT DISTINCT EMPRESA FROM EMISORES UNION SELECT DISTINCT NOMBRE FROM SUCURSALES"
            DataAdapter.SelectCommand = New MySqlCommand(sql, conn)
            DataAdapter.Fill(DataSet)
            ' COMPARTIDO is appended after the query rows, so it is offered even when neither
            ' table holds it; if one does, it is listed twice.
            DataSet.Tables(0).Rows.Add(New Object() {"COMPARTIDO"})
            cboEmisor.DataSource = DataSet.Tables(0)
            cboEmisor.DisplayMember = DataSet.Tables(0).Columns(0).Caption.ToString

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try
    End Sub

    Private Sub cboNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedIndexChanged
        Dim conn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim DataAdapter As New MySqlDataAdapter
        Dim DataTable As New DataTable
        Dim DataSet As New DataSet
        Dim sql As String

        ' Taken before the query, so it holds the pre-edit name that the update matches even if
        ' the lookup below fails.
        empleadoSeleccionado = cboNombre.Text.ToString
        Try
            conn.ConnectionString = strconexion
            conn.Open()


            sql = "SELECT * FROM EMPLEADOS WHERE NOMBRE = @nombre"
            DataAdapter.SelectCommand = New MySqlCommand(sql, conn)
            DataAdapter.SelectCommand.Parameters.AddWithValue("@nombre", empleadoSeleccionado)
            ' With duplicate names only Rows(0) is used; with no match every field keeps what it
            ' showed before.
            DataAdapter.Fill(DataSet, "EMPLEADOS")
            If DataSet.Tables("EMPLEADOS").DefaultView.Count > 0 Then
                txtRfc.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("RFC").ToString.Trim
                txtCalleReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("CALLE").ToString.Trim
                txtCpReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("CP").ToString.Trim
                txtColoniaReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("COLONIA").ToString.Trim
                txtEstadoReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("ESTADO").ToString.Trim
                txtMunicipioReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("MUNICIPIO").ToString.Trim
                txtNoExtReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("NOEXT").ToString.Trim
                txtNoInt.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("NOINT").ToString.Trim
                txtPaisReceptor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("PAIS").ToString.Trim
                txtEmail1.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("EMAIL").ToString.Trim
                txtRegistroPatronal.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("REGISTRO_PATRONAL").ToString.Trim
                txtNumEmpleado.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("NUM_EMPLEADO").ToString.Trim
                txtCurp.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("CURP").ToString.Trim
                ' List columns hold a position stored as text, converted to Integer on assignment:
                ' "2" selects the third item and "-1" clears the selection. A non-numeric or
                ' out-of-range value throws, the Catch reports it, and the fields after that point
                ' keep their old values.
                cboTipoRegimen.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("TIPO_REGIMEN").ToString.Trim
                txtNss.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("NSS").ToString.Trim
                txtDepartamento.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("DEPARTAMENTO").ToString.Trim
                ' The stored text goes straight back into dtInicioLabores.Text, so it has to be in
                ' the format that control showed when the record was saved.
                dtInicioLabores.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("INICIO_LABORES").ToString.Trim
                txtPuesto.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("PUESTO").ToString.Trim
                cboTipoContrato.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("TIPO_CONTRATO").ToString.Trim
                cboTipoJornada.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("TIPO_JORNADA").ToString.Trim
                txtSalario.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("SALARIO_BASE").ToString.Trim
                cboRiesgoTrabajo.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("RIESGO_TRABAJO").ToString.Trim
                txtSueldoDiario.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("SUELDO_DIARIO").ToString.Trim
                ' The emitter is matched by its text, not by position, against the list filled by
                ' cargar_emisores.
                cboEmisor.Text = DataSet.Tables("EMPLEADOS").Rows(0).Item("EMISOR").ToString.Trim
                cboBanco.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("BANCO").ToString.Trim
                ' The payroll type must be set before the period: its SelectedIndexChanged handler
                ' rebinds cboPeriodoPago, which would discard a period set earlier or leave its
                ' index out of range.
                cboTipoNomina.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("TIPO_NOMINA").ToString.Trim
                cboClaveEntidad.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("CLAVE_ENTIDAD").ToString.Trim
                cboPeriodoPago.SelectedIndex = DataSet.Tables("EMPLEADOS").Rows(0).Item("PERIODO_PAGO").ToString.Trim
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try
        ' Any selection, including the one raised when the name list is rebound, turns both save
        ' buttons off until Nuevo or Modificar is pressed again.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        ' Unlocks the panel for a new record; Nuevo stays off until the record is saved or the
        ' edit is cancelled.
        For Each ctrl As Control In pnlEmpleados.Controls
            ctrl.Enabled = True
        Next
        ' Guardar disables these three; a new employee needs them again.
        txtRfc.Enabled = True : txtNss.Enabled = True : txtCurp.Enabled = True
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        ' Lists are saved by position, and Mono keeps the selection of a list whose text is emptied.
        For Each lista As ComboBox In {cboTipoRegimen, cboTipoContrato, cboTipoJornada, cboPeriodoPago, cboRiesgoTrabajo, cboBanco, cboTipoNomina, cboClaveEntidad}
            ' Resetting cboTipoNomina raises its handler; while its text starts with neither O nor
            ' E, that handler binds an empty period list.
            lista.SelectedIndex = -1
        Next
        cboNombre.Text = String.Empty
        txtCalleReceptor.Text = String.Empty
        txtColoniaReceptor.Text = String.Empty
        txtCpReceptor.Text = String.Empty
        txtEmail1.Text = String.Empty
        txtEstadoReceptor.Text = String.Empty
        txtMunicipioReceptor.Text = String.Empty
        txtNoExtReceptor.Text = String.Empty
        txtNoInt.Text = String.Empty
        txtPaisReceptor.Text = String.Empty
        txtRegistroPatronal.Text = String.Empty
        txtNumEmpleado.Text = String.Empty
        txtCurp.Text = String.Empty
        cboTipoRegimen.Text = String.Empty
        txtNss.Text = String.Empty
        txtDepartamento.Text = String.Empty
        dtInicioLabores.Text = String.Empty
        txtPuesto.Text = String.Empty
        cboTipoContrato.Text = String.Empty
        cboTipoJornada.Text = String.Empty
        cboPeriodoPago.Text = String.Empty
        txtSalario.Text = String.Empty
        cboRiesgoTrabajo.Text = String.Empty
        txtSueldoDiario.Text = String.Empty
        cboBanco.Text = String.Empty
        cboEmisor.Text = String.Empty
        cboPeriodoPago.Text = String.Empty
        cboTipoNomina.Text = String.Empty
        txtRfc.Text = String.Empty
        cboClaveEntidad.Text = String.Empty
        ' The cursor starts in the RFC box, which GuardarEmpleado requires together with the name.
        txtRfc.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        GuardarEmpleado()
        ' These three boxes are disabled only after a successful save, which turns Save off.
        If Not btnGuardar.Enabled Then
            txtRfc.Enabled = False
            txtNss.Enabled = False
            txtCurp.Enabled = False
        End If
    End Sub

    Private Sub GuardarEmpleado()
        Dim conn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim DataAdapter As New MySqlDataAdapter
        Dim DataTable As New DataTable
        Dim DataSet As New DataSet

        Try
            conn.ConnectionString = strconexion
            ' Existence is checked by name only; an RFC, CURP or NSS already used by another row
            ' is not looked for.
            command.CommandText = "SELECT * FROM EMPLEADOS WHERE NOMBRE = @nombre;"
            command.Parameters.AddWithValue("@nombre", cboNombre.Text)
            conn.Open()
            command.Connection = conn
            DataAdapter.SelectCommand = command


            DataAdapter.Fill(DataSet, "0")
            ' Existir counts the rows already carrying the typed name, and any non-zero count
            ' refuses the insert.
            Dim Existir As Integer = DataSet.Tables(0).Rows.Count
            If Existir = 0 Then
                Dim respuesta As DialogResult = MessageBox.Show("Guardar Empleado en Sistema", "Guardar", MessageBoxButtons.YesNo)
                If respuesta = Windows.Forms.DialogResult.Yes Then
                    ' And does not short-circuit, so both texts are compared; either one empty
                    ' rejects the save and leaves the form in edit mode.
                    If cboNombre.Text <> String.Empty And txtRfc.Text <> String.Empty Then
                        command.Connection = conn
                        command.CommandText = "INSERT INTO EMPLEADOS " &
            "(RFC,NOMBRE,CALLE,CP,COLONIA,ESTADO,MUNICIPIO,NOEXT,NOINT,PAIS,EMAIL,REGISTRO_PATRONAL,NUM_EMPLEADO,CURP,TIPO_REGIMEN,NSS,DEPARTAMENTO,INICIO_LABORES,PUESTO,TIPO_CONTRATO,TIPO_JORNADA,PERIODO_PAGO,SALARIO_BASE,RIESGO_TRABAJO,SUELDO_DIARIO,EMISOR,BANCO,TIPO_NOMINA,CLAVE_ENTIDAD)" &
            "VALUES(@rfc,@nombre,@calle,@cp,@colonia,@estado,@municipio,@noext,@noint,@pais,@email,@registro_patronal,@num_empleado,@curp,@tipo_regimen,@nss,@departamento,@inicio_labores,@puesto,@tipo_contrato,@tipo_jornada,@periodo_pago,@salario_base,@riesgo_trabajo,@sueldo_diario,@emisor,@banco,@tipo_nomina,@clave_entidad)"
                        ' The command still holds the @nombre parameter from the existence check,
                        ' so clearing it here keeps a second parameter with that name from being
                        ' added.
                        command.Parameters.Clear()
                        command.Parameters.AddWithValue("@rfc", txtRfc.Text)
                        command.Parameters.AddWithValue("@nombre", cboNombre.Text)
                        command.Parameters.AddWithValue("@calle", txtCalleReceptor.Text)
                        command.Parameters.AddWithValue("@cp", txtCpReceptor.Text)
                        command.Parameters.AddWithValue("@colonia", txtColoniaReceptor.Text)
                        command.Parameters.AddWithValue("@estado", txtEstadoReceptor.Text)
                        command.Parameters.AddWithValue("@municipio", txtMunicipioReceptor.Text)
                        command.Parameters.AddWithValue("@noext", txtNoExtReceptor.Text)
                        command.Parameters.AddWithValue("@noint", txtNoInt.Text)
                        command.Parameters.AddWithValue("@pais", txtPaisReceptor.Text)
                        command.Parameters.AddWithValue("@email", txtEmail1.Text)
                        command.Parameters.AddWithValue("@registro_patronal", txtRegistroPatronal.Text)
                        command.Parameters.AddWithValue("@num_empleado", txtNumEmpleado.Text)
                        command.Parameters.AddWithValue("@curp", txtCurp.Text)
                        ' An unselected list has SelectedIndex -1, which is stored as "-1" and
                        ' clears that list again when the record is reloaded.
                        command.Parameters.AddWithValue("@tipo_regimen", CStr(cboTipoRegimen.SelectedIndex))
                        command.Parameters.AddWithValue("@nss", txtNss.Text)
                        command.Parameters.AddWithValue("@departamento", txtDepartamento.Text)
                        command.Parameters.AddWithValue("@inicio_labores", dtInicioLabores.Text)
                        command.Parameters.AddWithValue("@puesto", txtPuesto.Text)
                        command.Parameters.AddWithValue("@tipo_contrato", CStr(cboTipoContrato.SelectedIndex))
                        command.Parameters.AddWithValue("@tipo_jornada", CStr(cboTipoJornada.SelectedIndex))
                        command.Parameters.AddWithValue("@periodo_pago", CStr(cboPeriodoPago.SelectedIndex))
                        command.Parameters.AddWithValue("@salario_base", txtSalario.Text)
                        command.Parameters.AddWithValue("@riesgo_trabajo", CStr(cboRiesgoTrabajo.SelectedIndex))
                        command.Parameters.AddWithValue("@sueldo_diario", txtSueldoDiario.Text)
                        command.Parameters.AddWithValue("@emisor", cboEmisor.Text)
                        ' The position is what gets saved and what the Nómina complement writes as
                        ' the SAT code, so this list and the others keep the catalogue's order.
                        command.Parameters.AddWithValue("@banco", CStr(cboBanco.SelectedIndex))
                        command.Parameters.AddWithValue("@tipo_nomina", CStr(cboTipoNomina.SelectedIndex))
                        command.Parameters.AddWithValue("@clave_entidad", CStr(cboClaveEntidad.SelectedIndex))

                        ' Controls are locked and Guardar is turned off only after the insert
                        ' succeeds; btnGuardar_Click reads that state to lock RFC, NSS and CURP.
                        command.ExecuteNonQuery()

                        For Each ctrl As Control In pnlEmpleados.Controls
                            ctrl.Enabled = False
                        Next
                        btnActualizar.Enabled = False
                        btnGuardar.Enabled = False
                        btnCancelar.Enabled = False
                        btnNuevo.Enabled = True
                        btnModificar.Enabled = True

                        ' Rebinding the name list reloads the fields with the first employee in
                        ' name order, replacing the record just entered.
                        cargar_empleados()
                    Else
                        MsgBox("Introduce Referencia de Cliente Y Nombre", MsgBoxStyle.Critical, "Alerta")
                        Exit Sub
                    End If
                Else
                    ' Exit Sub inside Try still runs Finally, so the connection closes on a No
                    ' answer or a failed check, and "Guardada" appears only after an insert.
                    Exit Sub
                End If

                MsgBox("Guardada", MsgBoxStyle.Information, "Cuenta")
            Else
                ' The form stays in edit mode, so the name can be changed and the save tried
                ' again.
                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Nuevo Receptor")
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Unlocks the displayed employee for editing. Guardar ends up disabled, so only Actualizar can
    ''' store the changes.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        For Each ctrl As Control In pnlEmpleados.Controls
            ctrl.Enabled = True
        Next
        btnActualizar.Enabled = True
        btnGuardar.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = True
        btnModificar.Enabled = False
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click

        Dim conn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim DataAdapter As New MySqlDataAdapter
        Dim DataTable As New DataTable
        Dim DataSet As New DataSet

        Try
            conn.ConnectionString = strconexion

            ' NOMBRE is set from the name currently in cboNombre and matched against the name
            ' last selected there, so an edited name still finds its record. Every row that
            ' carries the selected name is updated.
            Dim sql As String = "UPDATE EMPLEADOS SET RFC =(@rfc), " &
                "NOMBRE =(@nombre), " &
                "CALLE =(@calle), " &
                "CP =(@cp), " &
                "COLONIA =(@colonia), " &
                "ESTADO =(@estado), " &
                "MUNICIPIO =(@municipio), " &
                "NOEXT =(@noext), " &
                "NOINT =(@noint), " &
                "PAIS =(@pais), " &
                "EMAIL =(@email), " &
                "REGISTRO_PATRONAL =(@registro_patronal), " &
                "NUM_EMPLEADO =(@num_empleado), " &
                "CURP =(@curp), " &
                "TIPO_REGIMEN =(@tipo_regimen), " &
                "NSS =(@nss), " &
                "DEPARTAMENTO =(@departamento), " &
                "INICIO_LABORES =(@inicio_labores), " &
                "PUESTO =(@puesto), " &
                "TIPO_CONTRATO =(@tipo_contrato), " &
                "TIPO_JORNADA =(@tipo_jornada), " &
                "PERIODO_PAGO =(@periodo_pago), " &
                "SALARIO_BASE =(@salario_base), " &
                "RIESGO_TRABAJO =(@riesgo_trabajo), " &
                "SUELDO_DIARIO =(@sueldo_diario), " &
                "EMISOR =(@emisor), " &
                "BANCO =(@banco), " &
                "TIPO_NOMINA =(@tipo_nomina), " &
                "CLAVE_ENTIDAD =(@clave_entidad) " &
                "WHERE NOMBRE =(@nombre_anterior) "
            conn.Open()
            command = New MySqlCommand(sql, conn)
            command.Parameters.AddWithValue("@rfc", txtRfc.Text)
            command.Parameters.AddWithValue("@nombre", cboNombre.Text)
            command.Parameters.AddWithValue("@calle", txtCalleReceptor.Text)
            command.Parameters.AddWithValue("@cp", txtCpReceptor.Text)
            command.Parameters.AddWithValue("@colonia", txtColoniaReceptor.Text)
            command.Parameters.AddWithValue("@estado", txtEstadoReceptor.Text)
            command.Parameters.AddWithValue("@municipio", txtMunicipioReceptor.Text)
            command.Parameters.AddWithValue("@noext", txtNoExtReceptor.Text)
            command.Parameters.AddWithValue("@noint", txtNoInt.Text)
            command.Parameters.AddWithValue("@pais", txtPaisReceptor.Text)
            command.Parameters.AddWithValue("@email", txtEmail1.Text)
            command.Parameters.AddWithValue("@registro_patronal", txtRegistroPatronal.Text)
            command.Parameters.AddWithValue("@num_empleado", txtNumEmpleado.Text)
            command.Parameters.AddWithValue("@curp", txtCurp.Text)
            command.Parameters.AddWithValue("@tipo_regimen", CStr(cboTipoRegimen.SelectedIndex))
            command.Parameters.AddWithValue("@nss", txtNss.Text)
            command.Parameters.AddWithValue("@departamento", txtDepartamento.Text)
            command.Parameters.AddWithValue("@inicio_labores", dtInicioLabores.Text)
            command.Parameters.AddWithValue("@puesto", txtPuesto.Text)
            command.Parameters.AddWithValue("@tipo_contrato", CStr(cboTipoContrato.SelectedIndex))
            command.Parameters.AddWithValue("@tipo_jornada", CStr(cboTipoJornada.SelectedIndex))
            command.Parameters.AddWithValue("@periodo_pago", CStr(cboPeriodoPago.SelectedIndex))
            command.Parameters.AddWithValue("@salario_base", txtSalario.Text)
            command.Parameters.AddWithValue("@riesgo_trabajo", CStr(cboRiesgoTrabajo.SelectedIndex))
            command.Parameters.AddWithValue("@sueldo_diario", txtSueldoDiario.Text)
            command.Parameters.AddWithValue("@emisor", cboEmisor.Text)
            command.Parameters.AddWithValue("@banco", CStr(cboBanco.SelectedIndex))
            command.Parameters.AddWithValue("@tipo_nomina", CStr(cboTipoNomina.SelectedIndex))
            command.Parameters.AddWithValue("@clave_entidad", CStr(cboClaveEntidad.SelectedIndex))


            command.Parameters.AddWithValue("@nombre_anterior", empleadoSeleccionado)
            Dim rowsUpdated As Integer = command.ExecuteNonQuery()

            ' The state check in Finally skips a second close after this one.
            conn.Close()
            MsgBox("Registro modificado", MsgBoxStyle.Information, "Empleados")
            For Each ctrl As Control In pnlEmpleados.Controls
                ctrl.Enabled = False
            Next
            btnActualizar.Enabled = False
            btnGuardar.Enabled = False
            btnCancelar.Enabled = False
            btnNuevo.Enabled = True
            btnModificar.Enabled = True
            ' Rebinding cboNombre runs its handler, which shows the first employee and sets
            ' empleadoSeleccionado to that name.
            cargar_empleados()
        Catch ex As Exception
            ' On failure the form stays in edit mode with the typed values, so the update can be
            ' tried again.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Field values are not reset directly here. cargar_empleados rebinds cboNombre, which reloads
    ''' the first employee's record into the fields.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Returns to the read-only state of a freshly loaded form, with Nuevo and Modificar
        ' available.
        For Each ctrl As Control In pnlEmpleados.Controls
            ctrl.Enabled = False
        Next
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True

        cargar_empleados()
    End Sub

    Private Sub cboNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboNombre.KeyPress
        ' Typed letters are upper-cased as they arrive, so names entered for new or edited
        ' employees are saved in upper case; pasted text is not converted.
        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    Private Sub cboTipoNomina_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoNomina.SelectedIndexChanged

        ' Rebuilds the period choices for the chosen payroll type from the first character of its
        ' text. Value is an Integer column, so the string "01" is stored as 1.
        Me.cboPeriodoPago.DisplayMember = "Text"
        cboPeriodoPago.ValueMember = "Value"
        Dim items As New DataTable()
        items.Columns.Add("Text", GetType(String))
        items.Columns.Add("Value", GetType(Integer))

        ' Types starting with O get periods 01 to 09 and types starting with E only 99; any other
        ' text, including empty, gets no choices.
        If Mid(cboTipoNomina.Text, 1, 1) = "O" Then
            items.Rows.Add(New Object() {"01  Diario", "01"})
            items.Rows.Add(New Object() {"02  Semanal", "02"})
            items.Rows.Add(New Object() {"03  Catorcenal", "03"})
            items.Rows.Add(New Object() {"04  Quincenal", "04"})
            items.Rows.Add(New Object() {"05  Mensual", "05"})
            items.Rows.Add(New Object() {"06  Bimestral", "06"})
            items.Rows.Add(New Object() {"07  Unidad obra", "07"})
            items.Rows.Add(New Object() {"08  Comisión", "08"})
            items.Rows.Add(New Object() {"09  Precio alzado", "09"})
        ElseIf Mid(cboTipoNomina.Text, 1, 1) = "E" Then
            items.Rows.Add(New Object() {"99  Otra Periodicidad", "99"})
        End If
        ' The period is saved by position, not by Value. Index 0 means 01 Diario under an O type
        ' but 99 Otra Periodicidad under an E type, so a stored PERIODO_PAGO has meaning only
        ' together with TIPO_NOMINA.
        cboPeriodoPago.DataSource = items
    End Sub
End Class
